' Holds the save path of the company maintenance form, together with its undo, close, sub-form and
' tax-week buttons. cmdSave_Click validates the form, saves through ModificationActions and then
' may offer to create or apply a default auto-enrolment pension. SetAEPostponementDate is driven
' by the form's Dirty… flags for staging, PRP alignment, default, new-employee and
' eligible-jobholder postponement. It asks the user once, pushes the changed settings onto
' existing employees' postponement dates, and clears every one of those flags. Each handler sends
' run-time errors to a label that tags them with the form and procedure name.
Option Strict Off
Option Explicit On

Imports GalneRen
Imports GalneRen.Enums
Imports GalneRen.Collections
Imports GalneRen.Collections.AdviserTitles
Imports GalneRen.Collections.Colours
Imports GalneRen.Collections.EmployeeTitles
Imports GalneRen.Collections.Genders
Imports GalneRen.Collections.HMRC
Imports GalneRen.Collections.MaritalStati
Imports GalneRen.Forms
Imports BRASAVEL
Imports DORVAVO
Imports DORVAVO.Datasets.Standard
Imports TelreNia1718
Imports TALMEVIKCommonDAL1718
Imports NORMEVEX
Imports GalneRen.Systems
Imports GalneRen.Collections.AnnualEarningThresholds
Imports GalneRen.Collections.FRP20s
Imports GalneRen.Collections.GlobalData
Imports GalneRen.Collections.TaxYears
Imports GalneRen.EnumDescriptions
Imports GalneRen.Payroll
Imports GalneRen.Payroll.Templates
Imports GalneRen.Payroll.Calendar
Imports GalneRen.Payroll.Calendar.EnumConversion
Imports GalneRen.Payroll.Enums
Imports GalneRen.AutoEnrolment.Enums

Partial Class frmCompany
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies changed company postponement settings to the company's existing employees. The four
    ''' EJ difference arguments go to the bulk eligible-jobholder updates, one per pay frequency.
    ''' The original and new PRP alignment and type pairs decide whether stored EJ postponement
    ''' dates must move between a tax-period basis and a pay-period basis. The return value comes
    ''' from whichever of the staging or new-employee updates ran last, and is False if neither ran
    ''' or an error was raised.
    ''' </summary>
    Private Function SetAEPostponementDate(ByVal vintMonthlyEJDifference As Integer, ByVal vintWeeklyEJDifference As Integer, ByVal vintTwoWeeklyEJDifference As Integer, ByVal vintFourWeeklyEJDifference As Integer, ByVal vblnAlignToTaxPeriodOriginal As Boolean, ByVal vintPayPeriodPRPTypeOriginal As PayPeriodPRPType, ByVal vblnPRPalignedToTaxperiod As Boolean, ByVal vlngenmPayPeriodPRPType As PayPeriodPRPType) As Boolean

        ' Used only by the error handler to name this procedure in the reported error source.
        Const THIS_PROCEDURE_NAME As String = "SetAEPostponementDate"

        Dim objEmployee As New clsEmployee
        Dim lenuPayFrequency As PayFrequency
        Dim objLUPayFrequency As New clsLUPayFrequency
        Dim dtrEmployee As dstEmployee.tblEmployeeRow
        Dim dtbEmployee As New dstEmployee.tblEmployeeDataTable
        Dim intWeekDiff As Integer
        Dim lngResult As Long
        Dim intResult As Integer
        Dim lngRecordsUpdated As Integer
        Dim blnNextTaxYear As Boolean
        Dim blnLastTaxYear As Boolean
        Dim strPayFrequency As String = ""
        Dim intTaxWeekMonthStart As Integer
        Dim dtmStartOfPayPeriod As Date
        Dim dtmEndOfPayPeriod As Date
        Dim dtmPayslipDate As Date
        Dim dtmStartDate As Date
        Dim objPay As New clsPay
        Dim objBLLMessages As New List(Of clsBLLMessage)
        Dim intTaxWeekMonthEnd As Integer
        Dim intCreatedByFKEmployee As Integer

        Dim strMessage As String

        ' An error jumps straight to the handler, which skips the flag reset further down, so the
        ' Dirty flags stay set after a failure.
        On Error GoTo err_SetAEPostponementDate

        ' A company with no employees has nothing to update, so it goes straight to the flag
        ' reset.
        If GetNumberOfEmployeesInCompany() > 0 Then
            'Make up message depending what has been changed
            If DirtyStagingDate = True And DirtyPRPAlignRelevantPayPeriod = False And DirtyMonthlyPostponement = False And DirtyWeeklyPostponement = False And Dirty2WeeklyPostponement = False And Dirty4WeeklyPostponement = False And DirtyDelayAssessment = False And DirtyMonthlyNewEmpPostponement = False And DirtyWeeklyNewEmpPostponement = False And Dirty2WeeklyNewEmpPostponement = False And Dirty4WeeklyNewEmpPostponement = False And DirtyDelayNewEmpAssessment = False Then
                ' This wording is used only when the staging date is the one dirty flag among
                ' staging, PRP, default and new-employee postponement. The EJ flags are not
                ' checked here. For example, staging date plus an EJ change still gets this
                ' message.
                strMessage = "You have modified the duty start date." & vbNewLine & vbNewLine & _
                                         "Do you want to update postponement end dates of all employees that would be affected by this change?" & vbNewLine & vbNewLine & _
                                         "Please note that the postponement end date can be changed for individual employees in employee maintenance."
            Else
                ' The PRP wording is used when PRP alignment changed and no default or
                ' new-employee postponement flag is set, whether or not the staging date also
                ' changed.
                If DirtyPRPAlignRelevantPayPeriod = True And DirtyMonthlyPostponement = False And DirtyWeeklyPostponement = False And Dirty2WeeklyPostponement = False And Dirty4WeeklyPostponement = False And DirtyDelayAssessment = False And DirtyMonthlyNewEmpPostponement = False And DirtyWeeklyNewEmpPostponement = False And Dirty2WeeklyNewEmpPostponement = False And Dirty4WeeklyNewEmpPostponement = False And DirtyDelayNewEmpAssessment = False Then
                    strMessage = "You have modified the PRP aligned to relevant pay period options." & vbNewLine & vbNewLine & _
                                         "Do you want to update postponement end dates of all employees that would be affected by this change?" & vbNewLine & vbNewLine & _
                                         "Please note that the postponement end date can be changed for individual employees in employee maintenance."
                Else
                    ' Reached only when a default or new-employee flag is set, or when neither
                    ' staging nor PRP changed. An EJ change then takes priority over the generic
                    ' wording.
                    If DirtyMonthlyEJPostponement = True Or DirtyWeeklyEJPostponement = True Or Dirty4WeeklyEJPostponement = True Or Dirty2WeeklyEJPostponement = True Then
                        strMessage = "You have modified the eligible jobholder postponement." & vbNewLine & vbNewLine & _
                                         "Do you want to update postponement end dates of all employees that would be affected by this change?" & vbNewLine & vbNewLine & _
                                          "Please note that the postponement end date can be changed for individual employees in employee maintenance."
                    Else
                        ' Fallback wording. For example, staging date and weekly postponement both
                        ' dirty with no EJ flag ends here.
                        strMessage = "You have modified default postponement periods." & vbNewLine & vbNewLine & _
                                         "Do you want to update postponement end dates of all employees that would be affected by this change?" & vbNewLine & vbNewLine & _
                                          "Please note that the postponement end date can be changed for individual employees in employee maintenance."
                    End If
                End If
            End If
            'ask user if they want to update all employees in company for defaults that have changed and if they answer yes then only update the dates that have changed.
            If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                ' The prompt appears only when editing an existing company and at least one
                ' tracked setting changed. New companies skip it, but their flags are still
                ' cleared below.
                If DirtyStagingDate = True Or DirtyPRPAlignRelevantPayPeriod = True Or DirtyMonthlyPostponement = True Or DirtyWeeklyPostponement = True Or Dirty2WeeklyPostponement = True Or Dirty4WeeklyPostponement = True Or DirtyDelayAssessment = True Or DirtyMonthlyNewEmpPostponement = True Or DirtyWeeklyNewEmpPostponement = True Or Dirty2WeeklyNewEmpPostponement = True Or Dirty4WeeklyNewEmpPostponement = True Or DirtyDelayNewEmpAssessment = True _
                Or DirtyMonthlyEJPostponement = True _
                Or DirtyWeeklyEJPostponement = True _
                Or Dirty4WeeklyEJPostponement = True _
                Or Dirty2WeeklyEJPostponement = True Then
                    ' A No answer skips every update, and the flags are still reset, so the same
                    ' change will not prompt again on a later save.
                    lngResult = MsgBox(strMessage, vbQuestion + vbYesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
                    If lngResult = vbYes Then
                        'Update EJ Postponement dates
                        If DirtyMonthlyEJPostponement = True Or DirtyWeeklyEJPostponement = True Or Dirty4WeeklyEJPostponement = True Or Dirty2WeeklyEJPostponement = True Then

                            ' The monthly EJ update needs no pay-frequency key. The weekly-style
                            ' updates below each get one from the lookup.
                            objEmployee.ExecuteUpdateMonthlyEJPostponementDate(gobjGlobalData.CurrentCompany.PKCompany, _
                                  vintMonthlyEJDifference, lngRecordsUpdated)

                            ' intWeekDiff is filled by GetPKFromEnum for each frequency in turn. A
                            ' frequency is updated only when the lookup succeeds, so a missing
                            ' frequency is skipped rather than updated with a stale value.
                            If objLUPayFrequency.GetPKFromEnum(intWeekDiff, PayFrequency.PayFrequencyWeekly) = True Then
                                objEmployee.ExecuteUpdateWeeklyEJPostponementDate(gobjGlobalData.CurrentCompany.PKCompany, _
                                                    intWeekDiff, vintWeeklyEJDifference, lngRecordsUpdated)
                            End If

                            If objLUPayFrequency.GetPKFromEnum(intWeekDiff, PayFrequency.PayFrequency2Weekly) = True Then
                                objEmployee.ExecuteUpdateWeeklyEJPostponementDate(gobjGlobalData.CurrentCompany.PKCompany, _
                                                    intWeekDiff, vintTwoWeeklyEJDifference, lngRecordsUpdated)
                            End If

                            If objLUPayFrequency.GetPKFromEnum(intWeekDiff, PayFrequency.PayFrequency4Weekly) = True Then
                                objEmployee.ExecuteUpdateWeeklyEJPostponementDate(gobjGlobalData.CurrentCompany.PKCompany, _
                                                    intWeekDiff, vintFourWeeklyEJDifference, lngRecordsUpdated)
                            End If

                        End If

                        ' If changing this option then all Tax Periods need converting into TaXWeeks/months
                        If DirtyPRPAlignRelevantPayPeriod = True Then
                            ' Turns the original alignment flag and PRP type into a single integer
                            ' code. The new pair is converted the same way below, so the two codes
                            ' can be compared.
                            clsEnumConversion.GetPayPeriodPRPTypeReset(vblnAlignToTaxPeriodOriginal, vintPayPeriodPRPTypeOriginal, intTaxWeekMonthStart)

                            ' The codes handled below are 2 for the original, and 1 or 0 for
                            ' either side. Other combinations leave rows unchanged.
                            clsEnumConversion.GetPayPeriodPRPTypeReset(vblnPRPalignedToTaxperiod, vlngenmPayPeriodPRPType, intTaxWeekMonthEnd)

                            'Only update EJ dates if PRPalignedToTaxPeriod, or end dates of crossing the taxyear boundary have changed
                            If intTaxWeekMonthEnd <> intTaxWeekMonthStart Then

                                ' Loads only the company's employees that carry an EJ postponement
                                ' date, into the shared data table that is iterated and saved row
                                ' by row.
                                objEmployee.GetEmployeesWithEJPostponementDate(gobjGlobalData.CurrentCompany.PKCompany, dtbEmployee)
                                For Each dtrEmployee In dtbEmployee

                                    ' Cleared for every row because the period lookups fill it per
                                    ' employee. Without the reset, a failed lookup would reuse the
                                    ' previous employee's value.
                                    intCreatedByFKEmployee = 0

                                    blnNextTaxYear = False
                                    blnLastTaxYear = False
                                    ' The pay frequency is needed both as an enum, for tax
                                    ' week/month lookups, and as its description string, for the
                                    ' pay-period calls.
                                    objLUPayFrequency.GetEnumFromPK(lenuPayFrequency, dtrEmployee.lngFKLUPayFrequency)
                                    objLUPayFrequency.GetDescriptionFromPK(strPayFrequency, dtrEmployee.lngFKLUPayFrequency)

                                    ' Dates after the fixed literal use the multi-tax-year
                                    ' variants below. Dates before the current tax-year start are
                                    ' flagged so they can be skipped.
                                    If dtrEmployee.dtmEJPostponementDate > CDate("05/04/2018") Then
                                        blnNextTaxYear = True
                                    Else
                                        If dtrEmployee.dtmEJPostponementDate < clsConstTaxYear.clsDates.dtmTaxYearStart Then
                                            blnLastTaxYear = True
                                        End If
                                    End If

                                    ' Postponement dates that fall before the current tax year are
                                    ' left as they are.
                                    If blnLastTaxYear Then
                                        Continue For
                                    End If


                                    ' Code 2 on the original side means the stored date is treated
                                    ' as a payslip date. Its tax week/month is found first and
                                    ' then mapped to the new basis.
                                    If intTaxWeekMonthStart = 2 Then
                                        objPay.GetTaxWMFromPayslipDate(dtrEmployee.dtmEJPostponementDate, lenuPayFrequency, intCreatedByFKEmployee)
                                        ' Moving to code 1 replaces the stored date with the start
                                        ' of the matching pay period.
                                        If intTaxWeekMonthEnd = 1 Then
                                            If blnNextTaxYear = True Then
                                                objPay.GetStartAndEndOfPayPeriodMultiTaxYear(blnNextTaxYear, gobjGlobalData.CurrentCompany.PKCompany, intCreatedByFKEmployee, strPayFrequency, dtmStartDate, dtmStartOfPayPeriod, dtmEndOfPayPeriod, dtmPayslipDate)
                                            Else
                                                objPay.GetStartAndEndOfPayPeriod(gobjGlobalData.CurrentCompany.PKCompany, intCreatedByFKEmployee, strPayFrequency, dtmStartDate, dtmStartOfPayPeriod)
                                            End If
                                            ' Dates at or before #1/1/1901# are treated as "no
                                            ' period found", and the row is not saved.
                                            If dtmStartOfPayPeriod > #1/1/1901# Then
                                                'Update employee table
                                                dtrEmployee.dtmEJPostponementDate = dtmStartOfPayPeriod
                                                objEmployee.SaveRow(dtrEmployee, intResult, objBLLMessages)
                                            End If
                                        Else
                                            ' Moving to code 0 replaces the stored date with the
                                            ' payslip date for that period instead.
                                            If intTaxWeekMonthEnd = 0 Then
                                                If blnNextTaxYear = True Then
                                                    objPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtrEmployee.dtmEJPostponementDate, strPayFrequency, intCreatedByFKEmployee, gobjGlobalData.CurrentCompany.PKCompany, dtmPayslipDate, objBLLMessages)
                                                Else
                                                    objPay.GetPayslipDateFromPayPeriod(strPayFrequency, intCreatedByFKEmployee, gobjGlobalData.CurrentCompany.PKCompany, dtmPayslipDate)
                                                End If
                                                If dtmPayslipDate > #1/1/1901# Then
                                                    'Update employee table
                                                    dtrEmployee.dtmEJPostponementDate = dtmPayslipDate
                                                    objEmployee.SaveRow(dtrEmployee, intResult, objBLLMessages)
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' Codes 1 and 0 on the original side both convert through
                                        ' the tax period. For example, a start code of 1 and an
                                        ' end code of 0 still take this path and store the
                                        ' tax-period start.
                                        If intTaxWeekMonthStart = 1 Or intTaxWeekMonthStart = 0 Then
                                            If blnNextTaxYear Then
                                                ' Next-year dates are resolved against the current
                                                ' tax-year start, so the week/month number continues
                                                ' past the year boundary.
                                                objPay.GetTaxWMForNextYearFromPayslipDate(dtrEmployee.dtmEJPostponementDate, clsConstTaxYear.clsDates.dtmTaxYearStart, lenuPayFrequency, intCreatedByFKEmployee)
                                            Else
                                                objPay.GetTaxWMFromPayslipDate(dtrEmployee.dtmEJPostponementDate, lenuPayFrequency, intCreatedByFKEmployee)
                                            End If
                                            ' The stored date is replaced with the start of the
                                            ' tax period that matches the week/month found above.
                                            objPay.GetStartAndEndOfTaxPeriod(blnNextTaxYear, intCreatedByFKEmployee, strPayFrequency, dtmStartDate, dtmStartOfPayPeriod)
                                            If dtmStartOfPayPeriod > #1/1/1901# Then
                                                'Update employee table
                                                dtrEmployee.dtmEJPostponementDate = dtmStartOfPayPeriod
                                                objEmployee.SaveRow(dtrEmployee, intResult, objBLLMessages)
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        End If

                        ' Staging postponement is recalculated when the staging date, PRP
                        ' alignment, any default postponement period or delay assessment changed.
                        If DirtyStagingDate = True Or DirtyPRPAlignRelevantPayPeriod = True _
                                Or DirtyMonthlyPostponement = True _
                                Or DirtyWeeklyPostponement = True _
                                Or Dirty2WeeklyPostponement = True _
                                Or Dirty4WeeklyPostponement = True _
                                Or DirtyDelayAssessment = True Then
                            SetAEPostponementDate = UpdateStagingPostponement()
                        End If
                        ' New-employee postponement shares the staging and PRP triggers with the
                        ' block above. When both blocks run, this call's result overwrites the
                        ' return value.
                        If DirtyStagingDate = True Or DirtyPRPAlignRelevantPayPeriod = True _
                                Or DirtyMonthlyNewEmpPostponement = True _
                                Or DirtyWeeklyNewEmpPostponement = True _
                                Or Dirty2WeeklyNewEmpPostponement = True _
                                Or Dirty4WeeklyNewEmpPostponement = True _
                                Or DirtyDelayNewEmpAssessment = True Then
                            ' Receives the new PRP settings so recalculated dates follow the
                            ' alignment just chosen.
                            SetAEPostponementDate = UpdateNewEmpPostponement(vblnPRPalignedToTaxperiod, vlngenmPayPeriodPRPType)
                        End If
                    End If
                End If
            End If
        End If

        ' Every tracked flag is cleared on any normal exit, including the No answer and companies
        ' with no employees, so the next save compares against a clean state.
        DirtyStagingDate = False
        DirtyDelayAssessment = False
        Dirty2WeeklyPostponement = False
        Dirty4WeeklyPostponement = False
        DirtyMonthlyPostponement = False
        DirtyWeeklyPostponement = False
        DirtyMonthlyEJPostponement = False
        DirtyWeeklyEJPostponement = False
        Dirty4WeeklyEJPostponement = False
        Dirty2WeeklyEJPostponement = False
        DirtyMonthlyNewEmpPostponement = False
        Dirty2WeeklyNewEmpPostponement = False
        Dirty4WeeklyNewEmpPostponement = False
        DirtyWeeklyNewEmpPostponement = False
        DirtyDelayNewEmpAssessment = False

        DirtyPRPAlignRelevantPayPeriod = False

        Exit Function

' Errors end here without resetting the Dirty flags and without setting a return value.
err_SetAEPostponementDate:

        With Err
            ' Only errors whose source is the project name, compared case-insensitively, are
            ' relabelled with form and procedure. Errors from other sources keep their own source.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany" & "." & THIS_PROCEDURE_NAME
            DisplayErrorMessage(Err)
        End With
    End Function

''' <summary>
''' Runs the validations one by one, and each failing check shows a message and stops the save. It
''' then saves through ModificationActions and may offer pension creation or a bulk pension update.
''' Parallel-run and calendar warnings follow.
''' </summary>
Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        ' Purpose :	This procedure contains all the functionality necessary to save and company.

        Dim strMessage As String
        Dim lngReply As Long

        Dim lngPKAEPensionSchemeType As Long
        Dim dstEmployee As New DataSet

        Dim objEmployees As New VELRERIX.clsEmployees
        Dim objPensionFunds As VELRERIX.clsPensionFunds
        Dim objLUPensionSchemeTypes As VELRERIX.clsLUPensionSchemeTypes
        Dim objLUPensionSchemeType As VELRERIX.clsLUPensionSchemeType
        Dim lngPensionsUpdated As Long
        Dim blnUpdated As Boolean
        Dim blnChangedEmployeePensionFund As Boolean = False
        Dim di As DataItem
        Dim objPensionMaintenance As frmPensionMaintenance
        Dim mecTextBox As MaskedTextBox

        On Error GoTo err_cmdSave_Click

        ' The previous cursor is kept so it can be restored after the wait cursor on the normal
        ' exit path.
        Dim objOldCursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        ' ValidateControl("") must pass before any of the form-specific checks run.
        If ValidateControl("") Then

            ' With assessing enabled and no pro-rata agreement, saving is allowed only when
            ' staging, new-employment and EJ postponement are all ticked and none uses its own
            ' postponement option. Any other mix shows a warning and opens the pro-rata tab.
            If chkProRataAgreement.Checked = False And chkAllowTalmevikToAssessWorkers.Checked = True Then
                If (chkPostponeOnStaging.Checked = True And radStagingOwnPostponement.Checked = True) _
                Or (chkPostponeOnNewEmployment.Checked = True And radNewEmpOwnPostponement.Checked = True) _
                Or (chkEnableEJPostponement.Checked = True And radEJOwnPostponement.Checked = True) _
                Or (chkPostponeOnStaging.Checked = False) _
                Or (chkPostponeOnNewEmployment.Checked = False) _
                Or (chkEnableEJPostponement.Checked = False) Then
                    DisplayWarningMessage("You must tick the Pro-rata agreement.")
                    tabCompany.SelectedIndex = 2
                    Exit Sub
                End If
            End If

            ' "  /  /" is the masked box's text when no date has been typed. An own staging
            ' postponement with assessing on therefore needs a delay assessment date.
            If radStagingOwnPostponement.Checked = True And chkAllowTalmevikToAssessWorkers.Checked = True And mecDelayAssessmentDate.Text = "  /  /" And chkPostponeOnStaging.Checked = True Then
                DisplayValidationMessage("You must enter a Delay Assessment date.")

                ' The masked box goes through a local variable to SelectMaskedEditText and is
                ' assigned back, with the date tab selected, before the save is abandoned.
                mecTextBox = mecDelayAssessmentDate
                SelectMaskedEditText(mecTextBox, 0)
                mecDelayAssessmentDate = mecTextBox
                tabCompany.SelectedIndex = 4
                Exit Sub

            End If

            ' For this BACS file format the submission serial number must be exactly six
            ' characters. Longer or shorter values, including empty, stop the save.
            If cboBACSFileFormat.Text = "Apacs 18" Then
                If Len(txtAutopayCustomerNumber.Text) <> 6 Then
                    DisplayWarningMessage("Submission Serial No. must be six characters")
                    Exit Sub
                End If
            End If

            ' BACSTEL-IP needs both sort code and account number. Text that is only spaces counts
            ' as missing.
            If chkBACSTEL.Checked Then
                If cboBankSortCode.Text.Trim = "" Or txtAccountNumber.Text.Trim = "" Then
                    DisplayWarningMessage("Company bank details are required for BACSTEL-IP BACS")
                    Exit Sub
                End If
            End If


            ' Either of these two formats requires the company BACS reference to be exactly six
            ' characters.
            If cboBACSFileFormat.Text = "Apacs 18" Or cboBACSFileFormat.Text = "Northern Bank" Then
                If Len(txtAutopayReference.Text) <> 6 Then
                    DisplayWarningMessage("Company BACs No. must be six characters")
                    Exit Sub
                End If
            End If

            'Validation Logic - Point 1 - RXP0011
            If ValidateCompanyGLCode() = True Then

                Dim intPKHMRCOffice As Int32
                ' The selected company list item's ID is taken as the HMRC office key. With an
                ' empty list it stays 0 for the uniqueness test.
                If lstCompany.Items.Count > 0 Then
                    di = lstCompany.Items.Item(lstCompany.SelectedIndex)
                    intPKHMRCOffice = di.ID
                End If

                'Validation Logic - Point 1 - RXP0023
                If TestForUniqueTaxRef(intPKHMRCOffice) = True Then

                    ' The retyped email password must match before anything is saved. A mismatch
                    ' shows a warning at the end of this block.
                    If txtRetypePassword.Text = txtEmailPassword.Text Then

                        Dim blnNoPension As Boolean

                        ' With more than one fund listed, the selected fund's ID is compared with
                        ' the company's stored scheme type to spot a change. A list of one item or
                        ' none counts as having no pension.
                        If cboAEFundName.Items.Count > 1 Then
                            di = cboAEFundName.Items.Item(cboAEFundName.SelectedIndex)
                            If gobjGlobalData.CurrentCompany.FKAEPensionSchemeType <> di.ID Then
                                blnChangedEmployeePensionFund = True
                            End If
                        Else
                            blnNoPension = True
                        End If

                        'validation Ok without asking for authorisation? then save record(s).
                        If ModificationActions(qgModificationActionEnum.qgModificationActionSave) Then

                            ' Runs only once ModificationActions reports that the save went ahead.
                            SaveTrivialCommutationAdditions(mobjCompany)

                            If Not mobjCompany Is Nothing Then

                                ' Creating a scheme is offered only when assessing is on, no fund
                                ' is listed, and DutyStart is not the literal #1/1/1800#.
                                If chkAllowTalmevikToAssessWorkers.Checked = True And blnNoPension = True And Not gobjGlobalData.CurrentCompany.DutyStart = #1/1/1800# Then
                                    strMessage = "A default Auto Enrolment scheme does not exist, would you like to create an Auto Enrolment pension now?"

                                    lngReply = MsgBox(strMessage, vbQuestion + vbYesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
                                    If lngReply = vbYes Then
                                        'add Pension Scheme
                                        objPensionMaintenance = New frmPensionMaintenance

                                        objPensionMaintenance.StartPKCompany = gobjGlobalData.CurrentCompany.PKCompany

                                        ' Modal dialog, so the fund list below is refreshed only
                                        ' after the user closes the pension form.
                                        objPensionMaintenance.ShowDialog()

                                        objPensionMaintenance = Nothing

                                        'This will ensure the AE Scheme name for the employer is set.
                                        PopulateAEPensionFund(mobjCompany.PKCompany, cboAEFundName)
                                    End If
                                End If
                            End If

                            ' A bulk pension update is offered only when the selected fund differs
                            ' from the stored one, under the same assessing and DutyStart
                            ' conditions. Choosing "(None)" gives a prompt instead.
                            If chkAllowTalmevikToAssessWorkers.Checked = True And blnChangedEmployeePensionFund = True And Not gobjGlobalData.CurrentCompany.DutyStart = #1/1/1800# Then
                                If cboAEFundName.Text = "(None)" Then
                                    DisplayInformationMessage("Please select a default AE Scheme.")
                                Else
                                    If GetNumberOfEmployeesInCompany() > 0 Then
                                        strMessage = "Do you want all employees in this company to have their AE Pension set. "

                                        lngReply = MsgBox(strMessage, vbQuestion + vbYesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
                                        If lngReply = vbYes Then

                                            ' Reads the company's current AE fund through the
                                            ' VELRERIX entity layer. A failed read skips the bulk
                                            ' update without a message.
                                            objPensionFunds = New VELRERIX.clsPensionFunds

                                            If gobjVELRERIX.TorteTecSelectEntity("PensionFund", _
                                                                                gobjGlobalData.CurrentCompany.FKAEPensionSchemeType, _
                                                                                objPensionFunds) Then

                                                objLUPensionSchemeTypes = New VELRERIX.clsLUPensionSchemeTypes

                                                ' The scheme-type key is found by matching the
                                                ' description text. If no type matches, or the
                                                ' lookup fails, lngPKAEPensionSchemeType stays 0 and
                                                ' is passed on as 0.
                                                If gobjVELRERIX.TorteTecSelectEntities("LUPensionSchemeType", _
                                                                                     VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionAll, _
                                                                                     objLUPensionSchemeTypes) Then


                                                    ' Now we can set the Pension Scheme type for the Pension Fund being saved to the description
                                                    ' shown in the drop down list.

                                                    ' do not hard code these - look them up (not an issue in this case but
                                                    '   in some other code where we have this pension type we do hardcode it)...

                                                    For Each objLUPensionSchemeType In objLUPensionSchemeTypes.CollectionObj
                                                        If objLUPensionSchemeType.Description = "Statutory AE Pension" Then
                                                            lngPKAEPensionSchemeType = objLUPensionSchemeType.PKLUPensionSchemeType
                                                            Exit For
                                                        End If
                                                    Next
                                                End If


                                                ' The first item of the fetched fund collection
                                                ' supplies every contribution and scheme setting.
                                                ' lngPensionsUpdated receives the number of employee
                                                ' records changed, which is then shown.
                                                blnUpdated = gobjVELRERIX.TorteTecUpdateAEPensionScheme(gobjGlobalData.CurrentCompany.FKAEPensionSchemeType, _
                                                                                                    gobjGlobalData.CurrentCompany.PKCompany, _
                                                                                                    objPensionFunds.Item(1).ErPercentage, _
                                                                                                    objPensionFunds.Item(1).EePercentage, _
                                                                                                    objPensionFunds.Item(1).SchemeRef, _
                                                                                                    objPensionFunds.Item(1).ErPaysEeNIRebate, _
                                                                                                    lngPKAEPensionSchemeType, _
                                                                                                    objPensionFunds.Item(1).SalaryExchange, _
                                                                                                    objPensionFunds.Item(1).ErNICReinvestment, _
                                                                                                    objPensionFunds.Item(1).FKAEGroup, _
                                                                                                    objPensionFunds.Item(1).FKPaymentSource, _
                                                                                                    lngPensionsUpdated)

                                                DisplayInformationMessage(lngPensionsUpdated & " Records updated.")
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                            ' Refreshes the company list text after an update, showing the client
                            ' number when client codes are configured and the company name
                            ' otherwise.
                            If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                                If gobjGlobalData.CurrentConfiguration.ClientCodeSet Then
                                    lstCompany.Text = txtClientNumber.Text
                                Else
                                    lstCompany.Text = txtCompanyName.Text
                                End If
                            End If


                            ' The global umbrella setting is rebuilt from the company's
                            ' calculation type on each save, so it is cleared again when the type
                            ' is anything other than 2.
                            If gobjGlobalData.CurrentCompany.CalculationType = 2 Then
                                gobjGlobalData.CurrentConfiguration.UmbrellaCompany = True
                            Else
                                gobjGlobalData.CurrentConfiguration.UmbrellaCompany = False
                            End If
                        End If


                        ' These two warnings depend only on the password check passing. They are
                        ' shown even when ModificationActions did not save.
                        If chkAcceptDates.CheckState = CheckState.Unchecked Then
                            DisplayWarningMessage("WARNING - No payments can be made until Company Calendar Dates are accepted")
                        End If


                        ' The parallel-run reminder applies only to bureau or specialist installs
                        ' with parallel run ticked.
                        If (gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True) And chkParallelRun.CheckState = CheckState.Checked Then
                            DisplayWarningMessage("This Company is currently operating in Parallel Run mode. To Go Live press the Go Live button on the Bureau tab.")
                        End If

                    Else
                        DisplayWarningMessage("Email Password Fields do not match.")
                    End If
                Else
                    ' A failed tax reference uniqueness test moves the user to the tax tab and
                    ' focuses the tax district box. Any message is left to TestForUniqueTaxRef.
                    tabCompany.SelectedIndex = 1

                    cboTaxDistrict.Focus()
                End If
            End If
        End If

        Cursor.Current = objOldCursor
        Exit Sub

err_cmdSave_Click:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany" & "." & "cmdSave_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub
	
	''' <summary>
	''' All undo behaviour, including any confirmation, lives in ModificationActions.
	''' </summary>
	Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click
        On Error GoTo err_cmdUndo_Click

        ModificationActions(qgModificationActionEnum.qgModificationActionUndo)

        Exit Sub

err_cmdUndo_Click:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany" & "." & "cmdUndo_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub
	
	''' <summary>
	''' Close is also delegated to ModificationActions, which decides whether unsaved changes block
	''' or prompt.
	''' </summary>
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        On Error GoTo err_cmdClose_Click

        ModificationActions(qgModificationActionEnum.qgModificationActionClose)

        Exit Sub

err_cmdClose_Click:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany" & "." & "cmdClose_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Opens additions and deductions maintenance modally for the current company.
    ''' </summary>
    Private Sub cmdAdditionsDeductions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdditionsDeductions.Click
        On Error GoTo err_cmdAdditionsDeductions_Click

        Dim frmAddDed As frmAdditionsDeductions
        frmAddDed = New frmAdditionsDeductions
        With frmAddDed
            ' An empty company list passes -1 as the start key instead of reading mobjCompany.
            If lstCompany.Items.Count > 0 Then
                .StartPKCompany = mobjCompany.PKCompany
            Else
                .StartPKCompany = -1
            End If
            .ShowDialog()
        End With
        frmAddDed = Nothing


        Exit Sub

err_cmdAdditionsDeductions_Click:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany" & "." & "cmdAdditionsDeductions_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Same pattern as additions and deductions: the current company key, or -1 when the list is
    ''' empty, then a modal dialog.
    ''' </summary>
    Private Sub cmdGLCodes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGLCodes.Click
        On Error GoTo err_cmdGLCodes_Click

        Dim frmGLCodes As frmStandardGLCodes
        frmGLCodes = New frmStandardGLCodes
        With frmGLCodes
            If lstCompany.Items.Count > 0 Then
                .StartPKCompany = mobjCompany.PKCompany
            Else
                .StartPKCompany = -1
            End If
            .ShowDialog()
        End With
        frmGLCodes = Nothing
        Exit Sub

err_cmdGLCodes_Click:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany" & "." & "cmdGLCodes_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Opens division, department and location GL maintenance modally with the same company-key
    ''' rule.
    ''' </summary>
    Private Sub cmdDivDepLocGL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDivDepLocGL.Click
        On Error GoTo err_cmdDivDepLocGL_Click

        Dim frmDivDepLocGL As frmDivDepLoc
        frmDivDepLocGL = New frmDivDepLoc
        With frmDivDepLocGL
            If lstCompany.Items.Count > 0 Then
                .StartPKCompany = mobjCompany.PKCompany
            Else
                .StartPKCompany = -1
            End If
            .ShowDialog()
        End With
        frmDivDepLocGL = Nothing

        Exit Sub

err_cmdDivDepLocGL_Click:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany" & "." & "cmdDivDepLocGL_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Regenerates the weekly, two-weekly and four-weekly tax calendars from the dates on the form,
    ''' then refreshes the current-period details.
    ''' </summary>
    Private Sub cmdWeeks_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWeeks.Click

        On Error GoTo err_cmdWeeks_Click

        ' Each generator receives its payslip date and pay period end reformatted as dd/MM/yyyy
        ' text from the masked boxes.
        GenerateTaxWeeks(FormatString(mecWeekPayslipDate.Text, "dd/MM/yyyy"), FormatString(mecWeekPayPeriodEnd.Text, "dd/MM/yyyy"))
        GenerateTaxTwoWeeks(FormatString(mecTwoWeekPayslipDate.Text, "dd/MM/yyyy"), FormatString(mecTwoWeekPayPeriodEnd.Text, "dd/MM/yyyy"))
        GenerateTaxFourWeeks(FormatString(mecFourWeekPayslipDate.Text, "dd/MM/yyyy"), FormatString(mecFourWeekPayPeriodEnd.Text, "dd/MM/yyyy"))

        PopulateCurrentWeekDetails()
        PopulateCurrentTwoWeekDetails()
        PopulateCurrentfourWeekDetails()

        ' Marks the form dirty so the regenerated calendars go through the normal save and undo
        ' handling.
        Dirty = True

        ' Disabled after one run so the calendars are not regenerated again before the form
        ' re-enables it.
        cmdWeeks.Enabled = False

        Exit Sub

err_cmdWeeks_Click:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany" & "." & "cmdWeeks_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

End Class
