' Sets which controls on the employee maintenance form are enabled, visible or shown as editable.
' It works this out from the requested form state, the modification and start modes, the loaded
' employee object and company settings in global data. Most decisions read form fields and
' module-level flags shared with the rest of the partial class, such as the dirty flags and the
' initialising flag, so these must be set before the call. Several branches read stored pays,
' brought-forward rows, last-year pays, sick records and company extensions through the data
' access object, and the results decide the auto enrolment frames, director controls and long-term
' sickness field. Later blocks can overwrite earlier ones, so their order decides the final state
' of shared buttons such as Save and the P45 and P46 ones.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports NORMEVEX
Imports NORSAVEL.modEnums
Imports GalneRen1718
Imports NORSAVEL.modMain

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form
#Region "Form Based Functions/Procedures"
    ''' <summary>
    ''' Default state readies the form for choosing an employee and modification state locks
    ''' selection while editing. Any other value skips the first block, but everything after it
    ''' still runs.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        Dim blnVisible As Boolean
        Dim mobjEmployeePensionFund As clsEmployeePensionFund
        Dim mobjPensionScheme As clsPensionFund
        ' Sick records for the employee's latest pay; this object is replaced before it is read
        ' further down.
        Dim mobjNVR As New clsPaySicks
        Dim mcolEmployeeBF As clsEmployeeBFs
        Dim mcolLastYearPays As clsLastYearPays
        Dim mcolPays As clsPays
        ' Result of the auto enrolment eligibility checks. It stays False unless a branch sets it,
        ' and it is only applied when an employee is loaded.
        Dim blnEnableAE As Boolean = False
        On Error GoTo PROC_ERR

        'This is an option for the first step of the employer to change the pension fund
        'and provide the member number
        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault
                ShowControlColourTextBox(txtStaffNumber, qgControlTypeEnum.qgControlTypeEdit)
                cmdAddNew.Enabled = True
                cmdSave.Enabled = False
                cmdUndo.Enabled = False
                cmdClose.Enabled = True

                ' The brought-forward button follows whether the employee list holds any entries.
                If cboEmployee.Items.Count > 0 Then
                    cmdEmployeeBF.Enabled = True
                Else
                    cmdEmployeeBF.Enabled = False
                End If

                lblEmployee.Text = "Select Employee"
                cboEmployee.BringToFront()
                cboStaffNumber.BringToFront()

                cboEmployee.Enabled = True
                cboStaffNumber.Enabled = True

                'Reset PreSave Postponement Date to prevent cross skipping
                PreSavePostponementDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE_OLD

            Case qgFormStateEnum.qgFormStateModification
                cmdAddNew.Enabled = False
                cmdEmployeeBF.Enabled = False

                ' Diagnostic only: if a directory with this name exists relative to the current
                ' working directory, the dirty flags are shown in a message box.
                If Directory.Exists("TALMEVIK DEV MSG") Then
                    MsgBox("DirtyAddition = " & DirtyAddition & "DirtyDeduction = " & DirtyDeduction & "DirtyTaxCredit = " & DirtyTaxCredit & "DirtyPension = " & DirtyPension & "DirtyAEO = " & DirtyAEO)
                End If

                ' Save and Undo for the whole employee stay off while any sub-record edit
                ' (addition, deduction, tax credit, pension, AE pension or AEO) is pending.
                If DirtyAddition Or DirtyDeduction Or DirtyTaxCredit Or DirtyPension Or DirtyAEPension Or DirtyAEO Then
                    cmdSave.Enabled = False
                    cmdUndo.Enabled = False
                    cboEmployee.Enabled = False
                    cboStaffNumber.Enabled = False
                Else
                    cmdSave.Enabled = True
                    cmdUndo.Enabled = True
                    cboEmployee.Enabled = True
                    cboStaffNumber.Enabled = True
                End If

                cmdClose.Enabled = True

                ' Both selectors end up disabled here whichever branch ran above, so in
                ' modification state that branch only decides Save and Undo.
                cboEmployee.Enabled = False
                cboStaffNumber.Enabled = False

                ' On insert, read-only text boxes are brought in front of the selector combos so
                ' they show the new employee in place of the lists.
                If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
                    lblEmployee.Text = "Employee"
                    txtEmployee.BringToFront()
                    txtStaffNo.BringToFront()
                    txtEmployee.Enabled = False
                    txtStaffNo.Enabled = False

                    ' While an insert is still initialising, Save and Undo stay off even if
                    ' nothing is dirty.
                    If mblnInitialising = True Then
                        cmdSave.Enabled = False
                        cmdUndo.Enabled = False
                        cboEmployee.Enabled = False
                        cboStaffNumber.Enabled = False
                    End If

                End If

            Case Else 'For all other cases then do nothing

        End Select

        ' The unknown old payroll ID option is open for a new employee, or for an existing one
        ' whose LastPayWM is 0. A non-zero value locks it, and with no employee loaded outside
        ' insert mode the controls keep their current state.
        If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then

            chkOldPayrollIDUnknown.Enabled = True
            lblPayrollIDUnknown1.Enabled = True
            lblPayrollIDUnknown2.Enabled = True


        Else

            If Not mobjEmployee Is Nothing Then
                If mobjEmployee.LastPayWM = 0 Then
                    chkOldPayrollIDUnknown.Enabled = True
                    lblPayrollIDUnknown1.Enabled = True
                    lblPayrollIDUnknown2.Enabled = True
                Else
                    chkOldPayrollIDUnknown.Enabled = False
                    lblPayrollIDUnknown1.Enabled = False
                    lblPayrollIDUnknown2.Enabled = False
                End If
            End If
        End If

        ' The personnel database selector appears only when the current variant enables the link.
        If gobjGlobalData.CurrentVariant.EnableVPLink = True Then
            lblPersonnelDatabaseName.Visible = True
            cboPersonnelDatabaseName.Visible = True
        Else
            lblPersonnelDatabaseName.Visible = False
            cboPersonnelDatabaseName.Visible = False
        End If

        ' CheckState 1 is Checked, so the director start date is editable only while the director
        ' box is ticked.
        If chkDirector.CheckState = 1 Then
            mecDirectorStartDate.Enabled = True
        Else
            mecDirectorStartDate.Enabled = False
        End If


        If Not mobjEmployee Is Nothing Then
            ' A last pay status of 8 locks all three director controls, overriding the setting
            ' made just above.
            If mobjEmployee.LastPayStatus = 8 Then
                chkDirector.Enabled = False
                chkApplyDirectorNI.Enabled = False
                mecDirectorStartDate.Enabled = False
            End If
        End If


        ' Postcode and foreign country exclude each other: text in one turns the other to display
        ' only, and if both hold text both are shown as display.
        If txtForiegnCountry.Text.Length > 0 Then
            ShowControlColourTextBox(txtEmployeePostCode, qgControlTypeEnum.qgControlTypedisplay)
        Else
            ShowControlColourTextBox(txtEmployeePostCode, qgControlTypeEnum.qgControlTypeEdit)
        End If

        If txtEmployeePostCode.Text.Length > 0 Then
            ShowControlColourTextBox(txtForiegnCountry, qgControlTypeEnum.qgControlTypedisplay)
        Else
            ShowControlColourTextBox(txtForiegnCountry, qgControlTypeEnum.qgControlTypeEdit)
        End If

        'on the latest paye, holidays are handled slightly differently now, therefore this form needs to change for bureaus and specialists
        If gobjGlobalData.Bureau = False And gobjGlobalData.Specialist = False Then
            ' Users who are neither bureau nor specialist have the holiday credit controls
            ' disabled and the department costing frame hidden.
            chkHolidayCredits.Enabled = False
            lblHolidayGPPer.Enabled = False
            txtHolidayGPPer.Enabled = False
            txtHolPayCredits.Enabled = False
            lblHolPayCredits.Enabled = False
            lblHolPayCreditsTD.Enabled = False
            txtHolPayCreditsTD.Enabled = False
            fraDeptCosting.Visible = False
        End If

        'Remove restriction for new PAYE code basis - now set by default
        optTaxBasis(0).Enabled = True
        optTaxBasis(1).Enabled = True

        optNewTaxBasis(0).Enabled = True
        optNewTaxBasis(1).Enabled = True

        ' The SSP start date follows the allowed box in the same way the director date follows the
        ' director box.
        If chkAllowed.CheckState = 1 Then
            mecSSPStartDate.Enabled = True
        Else
            mecSSPStartDate.Enabled = False
        End If

        'if already opted out, don't allow enrolment (default behaviour to match components)

        Dim blnIsAUO As Boolean = False
        ' The flag is set by any pension fund record with AEPension True, whatever that record's
        ' dates.
        For Each mobjEmployeePensionFund In mcolEmployeePensionFunds.CollectionObj
            If mobjEmployeePensionFund.AEPension Then
                blnIsAUO = True
            End If
        Next

        ' Contractual enrolment is locked while the current employee has an active AE pension; the
        ' same test runs again after the eligibility block below.
        If gobjGlobalData.CurrentEmployee.ActiveAEPension Then
            mecContractualEnrolment.Enabled = False
        Else
            mecContractualEnrolment.Enabled = True
        End If

        'Only show this note if they're an AE opt out

        If gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers Then
            ' The note needs both the company setting for assessing workers and at least one AE
            ' pension record.
            If blnIsAUO Then
                lblPensionNote.Visible = True

            Else
                lblPensionNote.Visible = False
            End If
        Else
            lblPensionNote.Visible = False
        End If


        ' With an employee loaded, blnEnableAE decides whether the AE brought-forward and
        ' already-paid frames open. Without an AE pension record, the value comes straight from
        ' the assess-workers period check.
        If Not (mobjEmployee Is Nothing) Then
            If blnIsAUO Then

                mcolEmployeeBF = New clsEmployeeBFs
                ' Brought-forward rows for the current employee; their count is used in the
                ' pay-count tests below.
                Call gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeBF", "Employee", CInt(gobjGlobalData.CurrentEmployee.PKEmployee), mcolEmployeeBF)
                mcolPays = New clsPays
                mcolLastYearPays = New clsLastYearPays

                If mobjEmployee Is Nothing Then
                    blnEnableAE = True
                ElseIf mobjEmployee.ActiveAEPension Then
                    blnEnableAE = False
                ElseIf ReturnAEEnablingByPeriodAEAssessWorkersTurnedOn(mobjEmployee.FKCompany, mobjEmployee.PKEmployee) = True Then
                    blnEnableAE = True
                ElseIf gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(mobjEmployee.PKEmployee), mcolPays) Then
                    ' The pay count picks the path. More than one pay closes the frames, and
                    ' exactly one with no brought-forward rows goes on to the status test. Any
                    ' other count lets last year's pays decide.
                    If mcolPays.Count > 1 Then
                        blnEnableAE = False
                    ElseIf (mcolPays.Count = 1 And mcolEmployeeBF.Count = 0) Or (mcolPays.Count > 1 And mcolEmployeeBF.Count = 1) Then
                        ' Status 3 on the single pay closes the frames; any other status goes on
                        ' to the last-year test.
                        If mcolPays(1).PayStatus = 3 Then
                            blnEnableAE = False
                        Else
                            mcolLastYearPays = New clsLastYearPays
                            ' If the lookup succeeds with rows, the frames close; if it fails,
                            ' they open. A successful lookup with no rows leaves blnEnableAE at
                            ' its starting False.
                            If gobjVELRERIX.TorteTecSelectLastYearPaysLatestbyEmployee(CInt(mobjEmployee.PKEmployee), mcolLastYearPays) Then
                                If mcolLastYearPays.Count > 0 Then
                                    blnEnableAE = False
                                End If
                            Else
                                blnEnableAE = True
                            End If
                        End If
                    Else
                        mcolLastYearPays = New clsLastYearPays
                        If gobjVELRERIX.TorteTecSelectLastYearPaysLatestbyEmployee(CInt(mobjEmployee.PKEmployee), mcolLastYearPays) Then
                            If mcolLastYearPays.Count > 0 Then
                                blnEnableAE = False
                            End If
                        Else
                            blnEnableAE = True
                        End If
                    End If
                Else
                    ' Reached when the pay lookup fails; the same last-year rule applies.
                    mcolLastYearPays = New clsLastYearPays
                    If gobjVELRERIX.TorteTecSelectLastYearPaysLatestbyEmployee(CInt(mobjEmployee.PKEmployee), mcolLastYearPays) Then
                        If mcolLastYearPays.Count > 0 Then
                            blnEnableAE = False
                        End If
                    Else
                        blnEnableAE = True
                    End If
                End If
            Else
                blnEnableAE = ReturnAEEnablingByPeriodAEAssessWorkersTurnedOn(mobjEmployee.FKCompany, mobjEmployee.PKEmployee)
            End If

            ' Both frames share one result, so here they open or close together; the AE exclusion
            ' check near the end can still close them.
            fraAEBF.Enabled = blnEnableAE
            fraAEAlreadyPaid.Enabled = blnEnableAE

        End If


        If gobjGlobalData.CurrentEmployee.ActiveAEPension Then
            mecContractualEnrolment.Enabled = False
        Else
            mecContractualEnrolment.Enabled = True
        End If

        If Not mobjEmployee Is Nothing Then
            ' For a director whose date differs from the fixed literal and whose last pay period
            ' is positive, that period is turned into a payslip date using the employee's pay
            ' frequency. If that payslip date is after the director date, the start date is
            ' locked.
            If mobjEmployee.Director = True And mobjEmployee.DirectorDate <> #1/1/1800# Then

                If Not gobjGlobalData.CurrentEmployee.LastPayWM <= 0 Then

                    'Stops people entering pensions that are enrolled after being made director
                    With gobjGlobalData.CurrentEmployee
                        Dim datCorrectedPeriod As Date
                        Dim intWorkingPeriod As Integer
                        intWorkingPeriod = CInt(.LastPayWM)
                        datCorrectedPeriod = GetPayslipdateForPayPeriod(intWorkingPeriod, ReturnPayFrequency(CInt(gobjGlobalData.CurrentEmployee.PKEmployee)))
                        .LastPayWM = intWorkingPeriod
                        If (datCorrectedPeriod) > CDate(mobjEmployee.DirectorDate) Then
                            mecDirectorStartDate.Enabled = False 'Cannot change

                        End If
                    End With

                End If
            End If


            ' Scans stored pays from the last item backwards and stops at the first one flagged as
            ' director whose status is not 4. The director NI box is then locked, and the start
            ' date is locked too if director NI rules are off.
            If mobjEmployee.Director = True Then

                mcolPays = New clsPays
                If gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, mcolPays) Then


                    Dim intICount As Long
                    intICount = mcolPays.Count

                    ' Collection items are 1-based, so the loop runs from Count down to 1 and does
                    ' nothing on an empty collection.
                    While intICount >= 1

                        If Not mcolPays.Item(intICount).PayStatus = 4 Then

                            If mcolPays.Item(intICount).Director = True Then

                                If mobjEmployee.ApplyDirectorNIRules = False Then
                                    chkApplyDirectorNI.Enabled = False
                                    mecDirectorStartDate.Enabled = False
                                Else
                                    chkApplyDirectorNI.Enabled = False
                                End If
                                Exit While
                            End If
                        End If
                        intICount = intICount - 1
                    End While
                End If

            End If


        End If

        If Not mobjEmployee Is Nothing Then


            ' For last pay statuses 1, 2, 5 and 7, pay frequency is locked only when the focused
            ' pay history row is ticked. AndAlso stops a list with no focused row from throwing.
            If mobjEmployee.LastPayStatus = 1 Or mobjEmployee.LastPayStatus = 2 Or mobjEmployee.LastPayStatus = 5 Or mobjEmployee.LastPayStatus = 7 Then

                If lvwPayHistory.Items.Count > 0 Then
                    If Not lvwPayHistory.FocusedItem Is Nothing AndAlso lvwPayHistory.FocusedItem.Checked = True Then
                        cboPayFrequency.Enabled = False
                    End If
                End If
            End If

        Else

            ' With no employee loaded, pay frequency opens as soon as there is any pay history
            ' row.
            If lvwPayHistory.Items.Count > 0 Then cboPayFrequency.Enabled = True

        End If

        If Not gobjGlobalData.CurrentUserCompany Is Nothing Then
            ' A user without employee edit rights loses Add New and Save, overriding the form
            ' state settings above.
            If gobjGlobalData.CurrentUserCompany.EmployeeEdit = False Then

                cmdAddNew.Enabled = False
                cmdSave.Enabled = False

            End If

        End If

        EnableBankDetails()

        EnableDeptCostings()

        ' An insert started from the form's opening mode keeps Add New off while initialising.
        If StartMode = qgModificationModeEnum.qgModificationModeInsert And mblnInitialising = True Then
            cmdAddNew.Enabled = False
        End If    '(17.181)

        SetPayLabels()

        ' First pass only. The add buttons are on, each delete button follows whether its
        ' collection holds rows, and save and undo start off until something is edited.
        If mblnInitialising = True Then

            '-- To Disable deductions and allowances initially

            cmdAddNewAddition.Enabled = True

            If mcolEmployeeAdditions.Count > 0 Then
                cmdDeleteAddition.Enabled = True
            Else
                cmdDeleteAddition.Enabled = False
            End If

            cmdUndoAddition.Enabled = False
            cmdSaveAddition.Enabled = False

            cmdAddNewDeduction.Enabled = True
            If mcolEmployeeDeductions.Count > 0 Then
                cmdDeleteDeduction.Enabled = True
            Else
                cmdDeleteDeduction.Enabled = False
            End If

            cmdUndoDeduction.Enabled = False
            cmdSaveDeduction.Enabled = False

            cmdAddNewAEO.Enabled = True
            If mcolEmployeeAEOs.Count > 0 Then
                cmdDeleteAEO.Enabled = True
            Else
                cmdDeleteAEO.Enabled = False
            End If

            cmdUndoAEO.Enabled = False
            cmdSaveAEO.Enabled = False

            cmdAddRate.Enabled = True
            ' Rates cannot be added while an insert is still initialising, even though the line
            ' above turned the button on.
            If StartMode = qgModificationModeEnum.qgModificationModeInsert And mblnInitialising = True Then
                cmdAddRate.Enabled = False

            End If '(17.181)

            If mcolPayHistorys.Count > 0 Then
                cmdDeleteRate.Enabled = True
            Else
                cmdDeleteRate.Enabled = False
            End If

            cmdUndoRate.Enabled = False
            cmdSaveRate.Enabled = False

            cmdSavePension.Enabled = False
            cmdUndoPension.Enabled = False

            cmdSaveAEPension.Enabled = False
            cmdUndoAEPension.Enabled = False

            cboEffectiveDate.Visible = False

        End If


        ' Tab-specific enabling runs for the tab now selected, followed by the P45 and P46
        ' controls.
        EnableTabs(tabEmployee.SelectedIndex)


        EnableP45P46()

        Dim MobjCompany As clsCompanyExtensions
        Dim MblnSplitCosting As Boolean
        Dim blnRetVal As Boolean

        MobjCompany = New clsCompanyExtensions

        ' Customer and billing rate codes open only when the company's first extension record has
        ' Costings 1. If the lookup fails, MblnSplitCosting keeps its default False and both stay
        ' disabled.
        blnRetVal = gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "Company", CInt(gobjGlobalData.CurrentCompany.PKCompany), MobjCompany)

        If blnRetVal = True Then
            If MobjCompany(1).Costings = 1 Then
                MblnSplitCosting = True
            Else
                MblnSplitCosting = False
            End If
        End If

        If MblnSplitCosting = True Then

            cboCustomerCode.Enabled = True
            cboBillingRateCode.Enabled = True

        Else
            cboCustomerCode.Enabled = False
            cboBillingRateCode.Enabled = False
        End If


        ' Calculation type 2 shows the umbrella expenses box, placed using values converted by the
        ' twips helpers; any other type hides it.
        If gobjGlobalData.CurrentCompany.CalculationType = 2 Then
            lblUmbrellaExpenses.Top = TwipsPerPixelYNET(30)
            lblUmbrellaExpenses.Left = TwipsPerPixelXNET(4920)
            lblUmbrellaExpenses.Visible = True
            chkUmbrellaExp.Visible = True
            chkUmbrellaExp.Top = TwipsPerPixelYNET(3450)
        Else
            lblUmbrellaExpenses.Visible = False
            chkUmbrellaExp.Visible = False
        End If

        '
        ' Special Costings Umbrella Changes
        '
        If gobjGlobalData.CurrentEmployee.Subcontractor Then
            ' Subcontractors get none of the e-filing buttons or the P45 check.
            cmdEfileP451.Enabled = False
            cmdefileP453.Enabled = False
            cmdefileP46.Enabled = False
            cmdP45Check.Enabled = False

        Else

            ' For other employees, the P46 and P45 part 1 e-filing buttons are off whenever either
            ' the current mode or the start mode is insert.
            If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Or StartMode = qgModificationModeEnum.qgModificationModeInsert Then
                cmdefileP46.Enabled = False
                cmdEfileP451.Enabled = False
            Else
                cmdefileP46.Enabled = True
                cmdEfileP451.Enabled = True
            End If
        End If

        'If date is not within current tax year then disable P45 button, otherwise enable it
        If IsDate(mecPrevLeaveDate.Text) And (mecPrevLeaveDate.Text <> DateEmpty()) Then
            ' An invalid date, or one equal to the empty date text, skips the tax year test and
            ' leaves the check open.
            If Not IsDateWithinTaxYear(mstrCurrentTaxYear, mecPrevLeaveDate.Text) Then
                cmdP45Check.Enabled = False
            Else
                cmdP45Check.Enabled = True
            End If
        Else
            cmdP45Check.Enabled = True
        End If

        ' This overrides the tax year result: zero gross pay, zero tax paid or a blank previous
        ' tax code closes the check. The test compares the exact text 0.00, so a value formatted
        ' differently does not match.
        If txtP45GrossPay.Text = "0.00" Or txtP45TaxPaid.Text = "0.00" Or txtPrevTaxCode.Text = "" Then
            cmdP45Check.Enabled = False
        End If



        ShowControlColourTextBox(txtP11Tax, qgControlTypeEnum.qgControlTypedisplay)

        If gobjGlobalData.CurrentCompany.CalculationType = 2 Then
            chkSubcontractor.Enabled = False
        End If

        If gobjGlobalData.CurrentCompany.RTIEnabled = True Then
            ' Under RTI, the P45 part 3 button is hidden and the P46 button is relabelled as the
            ' new starter checklist.
            cmdefileP453.Visible = False
            cmdefileP46.Text = "Enter New Starter Checklist Declaration " & "(" & "P46" & ")"
        End If

        'PAYE Enhancements9 - Added for sick profiles
        mcolPays = New clsPays
        Dim blnPaySelectv As Boolean = gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, mcolPays)
        ' The long-term sick date opens only if the last pay in the collection has at least one
        ' sick record. No pays, a failed lookup or no rows keep it disabled.
        If mcolPays.Count > 0 Then
            mobjNVR = New clsPaySicks
            blnVisible = gobjVELRERIX.TorteTecSelectEntityByFK("PaySick", "Pay", CInt(mcolPays(mcolPays.Count).PKPay), mobjNVR)
            If blnVisible Then
                If mobjNVR.Count > 0 Then
                    mecLongTermSick.Enabled = True
                Else
                    mecLongTermSick.Enabled = False
                End If
            Else
                mecLongTermSick.Enabled = blnVisible
            End If
        Else
            mecLongTermSick.Enabled = False
        End If


        If gobjGlobalData.CurrentCompany.RTIEnabled = True Then
            ' Under RTI, once P46 details are recorded as submitted the button stays off;
            ' otherwise the insert rule above is applied again.
            If P46DetailsSubmitted(CInt(gobjGlobalData.CurrentEmployee.PKEmployee)) Then
                cmdefileP46.Enabled = False
            Else
                If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Or StartMode = qgModificationModeEnum.qgModificationModeInsert Then
                    cmdefileP46.Enabled = False
                Else
                    cmdefileP46.Enabled = True
                End If
            End If
        End If

        ' The registration PIN group is converted through its string form to a number and compared
        ' with 8005. That value, or the lite demo flag, locks division, location and department.
        If CDbl(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3.ToString()) = 8005 Or gobjGlobalData.CurrentConfiguration.PayrollLiteDemo = True Then
            cboDivision.Enabled = False
            cboLocation.Enabled = False
            cboDepartment.Enabled = False
        End If


        ' A loaded casual employee has tax code NT forced in and locked.
        If chkCasual.Checked = True And Not mobjEmployee Is Nothing Then
            txtTaxCode.Text = "NT"
            txtTaxCode.Enabled = False
        End If

        'AEF Changes
        EnableAEContols()

        Dim mcolPensionFund As clsPensionFunds

        mcolPensionFund = New clsPensionFunds
        If gobjVELRERIX.TorteTecSelectPensionFundsForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), mcolPensionFund) Then
        End If

        For Each mobjEmployeePensionFund In mcolEmployeePensionFunds.CollectionObj
            ' For each ended AE pension record of an employee without an active AE pension, the
            ' fund whose name matches the AE fund combo text sets the NIC reinvestment box. Salary
            ' exchange makes it display only with 0; otherwise it is editable. With several
            ' matches, the last one wins.
            If mobjEmployeePensionFund.AEPension = True And mobjEmployeePensionFund.PensionEndDate > #1/1/1901# And Not gobjGlobalData.CurrentEmployee.ActiveAEPension = True Then
                For Each mobjPensionScheme In mcolPensionFund.CollectionObj
                    If mobjPensionScheme.PensionFundName = cboAEFundName.Text Then
                        If mobjPensionScheme.SalaryExchange = True Then
                            ShowControlColourTextBox(txtNICReinvestment, qgControlTypeEnum.qgControlTypedisplay)
                            txtNICReinvestment.Text = 0.0
                        Else
                            ShowControlColourTextBox(txtNICReinvestment, qgControlTypeEnum.qgControlTypeEdit)
                        End If
                    End If
                Next
            End If
        Next

        ' NVR submission needs an RTI-onboarded company and is off in insert mode. It is also off
        ' while Save is enabled, so pending changes must be saved first.
        If gobjGlobalData.CurrentCompany.RTIOnboarded = True Then
            cmdSubmitNVR.Enabled = True
            If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
                cmdSubmitNVR.Enabled = False
            End If
        Else
            cmdSubmitNVR.Enabled = False
        End If

        If cmdSave.Enabled = True Then
            cmdSubmitNVR.Enabled = False
        End If

        ' The opt-out reference is display only while the opt-out date field shows its empty mask
        ' text.
        If mecOptOut.Text = "  /  /" Then
            ShowControlColourTextBox(txtOptOutRef, qgControlTypeEnum.qgControlTypedisplay)
        Else
            ShowControlColourTextBox(txtOptOutRef, qgControlTypeEnum.qgControlTypeEdit)
        End If

        ' Job costing shows the department and GL code pickers for additions.
        If gobjGlobalData.Costing = qgCosting.qgCostingJob Then
            cboAddDepartment.Visible = True
            lblDeptCosting.Visible = True
            cboGLCodeAddition.Visible = True
            lblAddGLCode.Visible = True
        Else
            cboAddDepartment.Visible = False
            lblDeptCosting.Visible = False
            cboGLCodeAddition.Visible = False
            lblAddGLCode.Visible = False
        End If

        'Enable/Disable AE Controls
        If chkExludedFromAE.Checked = True Then
            ' Excluding the employee from AE closes every AE control, including the two frames set
            ' by the eligibility result. Clearing it reopens the rest but leaves those two frames
            ' as set earlier.
            fraAEPensionFund.Enabled = False
            fraAutoEnrolment.Enabled = False
            fraAEBF.Enabled = False
            fraAEAlreadyPaid.Enabled = False
            cboAEGroup.Enabled = False
            cboPaymentSource.Enabled = False
            txtNICReinvestment.Enabled = False
            chkSalaryExchange.Enabled = False
            ShowControlColourTextBox(txtNICReinvestment, qgControlTypeEnum.qgControlTypedisplay)
        Else
            fraAEPensionFund.Enabled = True
            fraAutoEnrolment.Enabled = True
            cboAEGroup.Enabled = True
            cboPaymentSource.Enabled = True
            txtNICReinvestment.Enabled = True
            chkSalaryExchange.Enabled = True
        End If


        'AVC salary exchange
        If gobjGlobalData.CurrentCompany.CalculationType = 2 Then
            ' Calculation type 2 also locks the employee AVC value and percentage.
            txtEmployeeAVCValue.Enabled = False
            chkEeAVCPercentage.Enabled = False
        Else
            txtEmployeeAVCValue.Enabled = True
            chkEeAVCPercentage.Enabled = True

        End If

        'Email password
        If txtEmployeeEMailAddress.Text <> "" And txtEmailPassword.Text <> "" And txtRetypePassword.Text <> "" Then
            ' Emailing the password needs an address and both password entries to be non-blank.
            btnEmailEmployeePassword.Enabled = True
        Else
            btnEmailEmployeePassword.Enabled = False
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        ' Errors from NORSAVEL are re-raised under this method's name. All others keep their
        ' source, and the caller receives every error.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.EnableControls"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Sub

#End Region

End Class
