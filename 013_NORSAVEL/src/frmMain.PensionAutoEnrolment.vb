' Runs one pay period's auto-enrolment assessment for the employee and company held in
' gobjGlobalData, reading and changing form-level state (mObjPay, mcolEmployeePensionFunds,
' mcolPayPensionFunds and the m-prefixed flags) and saving Employee and EmployeePensionFund rows
' as it goes. Control passes in order through these steps: undo any earlier run's enrolment, work
' out the pay reference period, build pensionable pay and the AE category, and handle opt-out,
' opt-in and re-enrolment for each AE fund. Refunds and postponement are settled next, and only
' then is the enrol-or-not decision ladder walked. mObjPay and the current employee and company
' must be loaded before the call, because every date window is derived from mObjPay.PayDate and
' the employee's stored dates.
Imports GalneRen.Generic.Constants
Imports GalneRen.Pensions.Constants

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' rdblPensionablePay3 is read as the pensionable pay for EE calculation types and negated on
    ''' the way out when a refund was made. rblnRefund and rblnStaged are set inside; rblnStaged
    ''' starts as the result of EmployeeQualifiesForAE and is cleared during a DB transitional
    ''' period. The function returns mblnAutoEnrolEmployee, which is True only if this call reached
    ''' the enrolment step further down. An early Exit Function returns False and skips the final
    ''' Employee save.
    ''' </summary>
    Public Function PensionAutoEnrolment(ByRef rdblPensionablePay3 As Double, _
        ByRef rblnRefund As Boolean, ByVal vstrEmployee As String, ByVal vstrStaffNumber As String, _
        ByRef rblnStaged As Boolean, ByVal vdblQualifyingEarnings As Double, _
        ByRef rblnEJThisPeriod As Boolean) As Boolean

        Dim lblnPayPensionAdded As Boolean
        Dim lblnAutoEnrolEmployee As Boolean 'Flags if Auto Enrol should occur in this period.
        Dim lblnPensionForNetPayCreated As Boolean
        Dim lblnSalSacPension As Boolean
        Dim lblnPaySalSacReads As Boolean
        Dim lblnAutoEnrolmentRefundExists As Boolean
        Dim lblnReenrolEmployee As Boolean
        Dim blnSll As Boolean
        Dim lblnHasAutoEnrolEvent As Boolean
        Dim lblnPayAnomalyDeleted As Boolean

        Dim ldblNoPayRefundEENorm As Double
        Dim ldblEmployeesPensionQualify As Double
        Dim ldblNoPayRefundEEAVCSandS As Double
        Dim ldblNoPayRefundERAVC As Double
        Dim ldblNoPayRefundERSandS As Double
        Dim ldblNoPayRefundEESandS As Double
        Dim ldblNoPayRefundERNorm As Double
        Dim ldblNoPayRefundEEAVC As Double
        Dim ldblAEPay As Double
        Dim vdblrdblPensionablePay3 As Double

        Dim dtmDateEmpOptedOut As DateTime
        Dim ldtmOptedOutDate As Date
        Dim ldtmReenrolmentDate As DateTime
        Dim ldtmPRPEndDate As DateTime
        Dim ldtmPRPStartDate As DateTime
        Dim ldtmPEDate As Date
        Dim ldtmPostponementDate As DateTime
        Dim ldtmAENotPostPayDate As Date
        Dim ldtmLastPayRefPeriodStart As Date
        Dim ldtmOtherPensionEndDate As Date

        Dim lintPensionCount As Integer
        Dim lintPRPDefinition As Integer
        Dim lintAge As Integer
        Dim lintRowDeleted As Integer

        ' Opt-out outcome for this period: 0 means none, 1 means opted out inside this PRP, and 3
        ' means an opt-out that still needs refunding. 2 means an earlier opt-out whose fund is
        ' already flagged OptedOut. Only 1 and 3 lead into the refund block further down.
        Dim lintEnrollmentOptOut As Long
        Dim llngPF As Long
        Dim llngPensionFundAE As Long
        ' Keys of the three lookup scheme types, chosen by the first letter of their description.
        ' They stay 0 if the lookup select fails or no description matches.
        Dim lstrFKLUPensionSchemeTypeAE As Long
        Dim lstrFKLUPensionSchemeTypeAEL As Long
        Dim lstrFKLUPensionSchemeTypeAEClerical As Long
        Dim lenumPostponementType As Long
        Dim lenum As Long
        Dim llngPensionFund As Long

        Dim lclsAutoEnrolHistory As VELRERIX.clsAutoEnrolHistory
        Dim lclsEmployeePensionFund As VELRERIX.clsEmployeePensionFund
        Dim lrecEmployeePensionFund As VELRERIX.clsEmployeePensionFund
        Dim lclsPensionFund As VELRERIX.clsPensionFund
        Dim lrecPensionFund2 As VELRERIX.clsPensionFund
        Dim lrecPayPensionFund As VELRERIX.clsPayPensionFund
        Dim lstrSalarySacPensionName As String

        Dim lclsCompanyPension As VELRERIX.clsPensionFunds
        Dim lclsAutoEnrolHistorys As VELRERIX.clsAutoEnrolHistorys
        Dim lclsLUPensionSchemeTypes As VELRERIX.clsLUPensionSchemeTypes
        Dim lclsPensionFunds As VELRERIX.clsPensionFunds
        Dim lvntType As Object
        Dim lrecPayAdditions As Object
        Dim lrecPayDeductions As Object

        Dim Paye As New BELDAVO.PAYEX
        ' Holds the postponement state of the last AE fund met in the fund loop. qgNone allows the
        ' SLL postponement checks and the window-based OptedOut reset to run.
        Dim lenumAEPostponementState As modEnums.qgPostponementType = modEnums.qgPostponementType.qgNone
        Dim lclsPaySalSac As New BRASAVEL.clsPay
        Dim lclsCompany As New BRASAVEL.clsCompany
        ' Set when enrolment is triggered by the contractual enrolment date; it is passed to
        ' AutoEnrolPension.
        Dim lblnCheckForPreviousRecords As Boolean = False
        Dim lclsPensionFundBLL As New BRASAVEL.clsPensionFund
        Dim lclsPay As New BRASAVEL.clsPay
        Dim lintPayPeriod As Integer = 0
        Dim lblnStartPostponement As Boolean = False
        ' Filled by PopulateEmployeeAECategory; it gates the three-year re-enrolment test together
        ' with the Worker or EJ condition.
        Dim lblnEnrWorker As Boolean = False
        ' Records that an earlier calculation had enrolled the employee, so the saved AE pay
        ' pension values are restored after the row is added again.
        Dim lblnPayPensionSet As Boolean = False

        ' Any runtime error jumps to ErrFailed, which raises it again to the caller instead of
        ' returning a value.
        On Error GoTo ErrFailed

        ' Stores the employee's qualifying earnings rounded to pence, with halves rounded away
        ' from zero, so 10.125 is stored as 10.13. It is kept with the AE category so later code
        ' on the form can compare against the values from before this run.
        mdblQualifyingEarningsStored = Math.Round(gobjGlobalData.CurrentEmployee.QualifyingEarnings, 2, MidpointRounding.AwayFromZero)
        mlngAECategoryStored = gobjGlobalData.CurrentEmployee.AECategory
        mblnEnrolledAfterCeasedQualifyingScheme = False
        mblnRefundSalarySacPension = False
        ' Re-enrolment is decided again on every call, so the flag from a previous employee or run
        ' must not carry over.
        Reenrol = False

        lclsLUPensionSchemeTypes = New VELRERIX.clsLUPensionSchemeTypes
        ' Maps lookup scheme types to keys by the first letter of their description: A, B or H. If
        ' more than one description starts with the same letter, the last one read wins. These
        ' keys are used later to choose FKLUPensionSchemeType: A when ECONSCONSelection is 2, B
        ' for a net pay arrangement, and H otherwise.
        If gobjVELRERIX.TorteTecSelectEntities("LUPensionSchemeType", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, lclsLUPensionSchemeTypes, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgNone) Then
            For Each lvntType In lclsLUPensionSchemeTypes.CollectionObj
                If lvntType.Description.StartsWith("A") Then
                    lstrFKLUPensionSchemeTypeAE = lvntType.PKLUPensionSchemeType
                Else
                    If lvntType.Description.StartsWith("B") Then
                        lstrFKLUPensionSchemeTypeAEL = lvntType.PKLUPensionSchemeType
                    Else
                        If lvntType.Description.StartsWith("H") Then
                            lstrFKLUPensionSchemeTypeAEClerical = lvntType.PKLUPensionSchemeType
                        End If
                    End If
                End If
            Next
        End If

        ' Reloads the employee's pension funds into the form-level collection, so everything below
        ' works on the stored rows rather than on edits left from a previous run.
        gobjVELRERIX.TorteTecSelectEmployeePensionFunds(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), mcolEmployeePensionFunds)

        ' On the first calculation for this pay, all period flags are cleared. On a recalculation
        ' where the last run enrolled the employee, the AE pay pension values are saved and the
        ' row is removed before assessing again. Without this the pay would carry a duplicate AE
        ' row, and the previous enrolment would bias the decision.
        If mblnHasBeenCalculated = False Then
            mblnAutoEnrolEmployee = False
            mblnPostponedWorker = False
            mblnDBTransitionalPeriod = False
            mblnOptinNow = False
            mblnOptOutNow = False
            mblnPensionEndDate = False
        Else
            If mblnAutoEnrolEmployee = True Then
                lblnPayPensionSet = True
                SaveAEPayPensionFundValues()
                mblnAutoEnrolEmployee = False
                gobjGlobalData.CurrentEmployee.ActiveAEPension = False
                RemoveAEPayPension()
            End If
        End If

        ' The PRP definition comes from the company's alignment setting. Pay date, frequency and
        ' tax week or month then give the pay reference period start and end. They are copied onto
        ' mObjPay because every later window test is measured against these two dates.
        lclsCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(lintPRPDefinition, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)
        lclsPensionFundBLL.GetPayReferencePeriod(mObjPay.PayDate, ldtmPRPStartDate, ldtmPRPEndDate, CInt(gobjGlobalData.CurrentEmployee.FKLUPayFrequency), CInt(mObjPay.TaxWM), CInt(gobjGlobalData.CurrentEmployee.PKEmployee), lintPRPDefinition, gobjGlobalData.CurrentCompany.enmPayPeriodPRPType, CInt(gobjGlobalData.CurrentCompany.PKCompany))
        mObjPay.PRPEndDate = ldtmPRPEndDate
        mObjPay.PRPStartDate = ldtmPRPStartDate
        mObjPay.enmPRPDefinition = lintPRPDefinition

        ' An employee excluded from AE loses the active flag, and every AE rate and fixed amount
        ' is zeroed. The stored EmployeePensionFund rows are saved, while the pay rows are changed
        ' in memory only and the period is flagged as a refund.
        If gobjGlobalData.CurrentEmployee.ExludedFromAE = True Then
            gobjGlobalData.CurrentEmployee.ActiveAEPension = False
            If Not (mcolEmployeePensionFunds Is Nothing) Then
                For Each lclsEmployeePensionFund In mcolEmployeePensionFunds.CollectionObj
                    If lclsEmployeePensionFund.AEPension = True Then
                        lclsEmployeePensionFund.EePercent = 0
                        lclsEmployeePensionFund.ErPercent = 0
                        lclsEmployeePensionFund.MPEE = 0
                        lclsEmployeePensionFund.MPER = 0
                        lclsEmployeePensionFund.EmpAVCValue = 0
                        lclsEmployeePensionFund.EEPerAVCValue = 0
                        gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", lclsEmployeePensionFund)
                    End If
                Next
                ' This loop sits inside the check on mcolEmployeePensionFunds, so pay rows are
                ' zeroed only when the employee has stored pension funds.
                For Each lrecPayPensionFund In mcolPayPensionFunds.CollectionObj
                    If lrecPayPensionFund.AEPension = True Then
                        lrecPayPensionFund.EePercent = 0
                        lrecPayPensionFund.ErPercent = 0
                        lrecPayPensionFund.EeAVCPercentage = False
                        lrecPayPensionFund.EEPerAVCValue = 0
                        lrecPayPensionFund.EmpAVCValue = 0
                        lrecPayPensionFund.GovPenContribution = 0
                        lrecPayPensionFund.EmployeePercentage = False
                        lrecPayPensionFund.EmployerPercentage = False
                        lrecPayPensionFund.MPEE = 0
                        lrecPayPensionFund.MPER = 0
                        rblnRefund = True
                    End If
                Next
            End If
        End If

        ' Whether the employee falls under AE duties at the PRP end; much of the logic below is
        ' skipped when this is False.
        rblnStaged = EmployeeQualifiesForAE(ldtmPRPEndDate)

        ' The tax calculator is set up for the tax year whose number is the first four characters
        ' of the year box, and its pension values are loaded before PopulateEmployeeAECategory
        ' uses it.
        Paye.PIN = "YOUR_PAYE_PIN"
        Paye.TaxYear = CShort(frmMDI.cboTaxYear.Text.Substring(0, 4))
        Paye.Pension()

        lenum = gobjGlobalData.CurrentEmployee.AECategory

        ' The base for AE pensionable pay depends on the calculation type. The EE type takes the
        ' caller's figure, PreFinance2010 takes the qualifying earnings passed in, and any other
        ' type builds the figure from pay components.
        If gobjGlobalData.CurrentEmployee.CalculationType = modEnums.qgCalculationTypeEnum.qgCalculationTypeEE Then
            vdblrdblPensionablePay3 = rdblPensionablePay3
        ElseIf gobjGlobalData.CurrentEmployee.CalculationType = modEnums.qgCalculationTypeEnum.qgCalculationTypePreFinance2010 Then
            vdblrdblPensionablePay3 = vdblQualifyingEarnings
        Else
            ' Basic pay plus the statutory payments, then adjusted by additions and deductions
            ' whose AdditionDeduction record is marked QualifyingEarnings. A row whose
            ' AdditionDeduction lookup fails is left out.
            vdblrdblPensionablePay3 = mObjPay.BasicPay + mObjPay.SMP + mObjPay.OSPP + mObjPay.SSP + mObjPay.SAP + mObjPay.SharedPL
            'Add additions flagged as includes pension to vdblrdblPensionablePay3
            For Each lrecPayAdditions In mcolPayAdditions.CollectionObj
                ' Only Item(1) of the looked-up record is examined; additions must also have
                ' Addition True, and deductions Addition False, to count.
                Dim lclsAdditionDeduction As New VELRERIX.clsAdditionDeductions
                If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", lrecPayAdditions.FKAdditionDeduction, lclsAdditionDeduction) Then
                    If lclsAdditionDeduction.Item(1).Addition = True And lclsAdditionDeduction.Item(1).QualifyingEarnings = True Then vdblrdblPensionablePay3 += lrecPayAdditions.Amount  'Includes pension
                End If
            Next
            'Deduct deductions flagged as includes pension from vdblrdblPensionablePay3
            For Each lrecPayDeductions In mcolPayDeductions.CollectionObj
                Dim lclsDeductionDeduction As New VELRERIX.clsAdditionDeductions
                'Get Addition Deduction
                If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", lrecPayDeductions.FKAdditionDeduction, lclsDeductionDeduction) Then
                    If lclsDeductionDeduction.Item(1).Addition = False And lclsDeductionDeduction.Item(1).QualifyingEarnings = True Then vdblrdblPensionablePay3 -= lrecPayDeductions.Amount 'Includes pension
                End If
            Next
        End If

        'Get Number Of Weeks To Pay For
        vdblrdblPensionablePay3 = vdblrdblPensionablePay3 / lclsPay.GetNumberofWeeksPayMultiplier(CInt(mObjPay.NoWksPay), gobjGlobalData.PayFrequency)

        ' For an employee already paid, the history is searched for an EmployeeAutoEnrolled event
        ' dated at this PRP start. Exit For keeps lclsAutoEnrolHistory on the match, which the
        ' cancellation step below relies on.
        If gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusPaid Then
            lclsAutoEnrolHistorys = New VELRERIX.clsAutoEnrolHistorys
            If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", CInt(gobjGlobalData.CurrentEmployee.PKEmployee), lclsAutoEnrolHistorys, "") Then
                For Each lclsAutoEnrolHistory In lclsAutoEnrolHistorys.CollectionObj
                    If lclsAutoEnrolHistory.AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolled Then
                        If lclsAutoEnrolHistory.TypeDate = ldtmPRPStartDate Then
                            lblnHasAutoEnrolEvent = True
                            Exit For
                        End If
                    End If
                Next
            End If
        End If

        ' The AE category and the EJ and worker flags are recalculated only for staged employees;
        ' the enrolment-event flag found above is passed in.
        If rblnStaged Then
            PopulateEmployeeAECategory(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), ldtmPRPEndDate, Paye, vdblrdblPensionablePay3, rblnEJThisPeriod, lblnHasAutoEnrolEvent, GrossUpableQE, lblnEnrWorker)
        End If
        'Check for Re-enrolling 
        If (gobjGlobalData.CurrentEmployee.AECategory = GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.Worker Or rblnEJThisPeriod) And lblnEnrWorker = True Then
            If gobjGlobalData.CurrentEmployee.EmpPostponementEndDate < ldtmPRPEndDate Then
                If gobjGlobalData.CurrentEmployee.EJPostponementDate < ldtmPRPEndDate Then
                    If gobjGlobalData.CurrentEmployee.WorkerPostponeDate < ldtmPRPEndDate Then
                        Reenrol = IsThreeYearReenrolment(ldtmPRPStartDate, ldtmPRPEndDate)
                    End If
                End If
            End If
        End If
        ' If an enrolment event exists for this PRP but the employee is no longer a Worker and has
        ' no EJ, the enrolment is cancelled. The history row is kept in
        ' mobjAutoEnrolHistoryDeleted and the AE pay pension rows are dropped.
        If lblnHasAutoEnrolEvent = True Then
            If gobjGlobalData.CurrentEmployee.AECategory <> GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.Worker Then
                If rblnEJThisPeriod = False Then
                    If lclsAutoEnrolHistory IsNot Nothing Then
                        mblnEnrollCancelled = True

                        'delete any pay pension funds marked as AE.
                        mobjAutoEnrolHistoryDeleted = New VELRERIX.clsAutoEnrolHistory
                        mobjAutoEnrolHistoryDeleted = lclsAutoEnrolHistory
                        ' Removal runs from the last index down so that the remaining indexes stay
                        ' valid. With rows 1 to 3 where rows 2 and 3 are AE, row 3 goes first,
                        ' then row 2, and row 1 keeps its index.
                        For lintRowDeleted = mcolPayPensionFunds.Count To 1 Step -1
                            If mcolPayPensionFunds.Item(lintRowDeleted).AEPension Then
                                mcolPayPensionFunds.Remove(lintRowDeleted)
                            End If
                        Next
                    End If
                End If
            End If
        End If

        ' lintPayPeriod counts the 1-based position of the current pay pension row, so it can be
        ' passed to Remove.
        For Each lrecPayPensionFund In mcolPayPensionFunds.CollectionObj
            lclsPensionFunds = New VELRERIX.clsPensionFunds

            lintPayPeriod = lintPayPeriod + 1
            If gobjVELRERIX.TorteTecSelectEntity("PensionFund", lrecPayPensionFund.FKPensionFund, lclsPensionFunds) Then
                ' A pension fund that belongs to another company stops the whole assessment. The
                ' function returns False with a warning, and the Employee save at the end is
                ' skipped.
                If lclsPensionFunds.Item(1).FKCompany <> gobjGlobalData.CurrentCompany.PKCompany Then
                    mcolPayPensionFunds.Remove(lintPayPeriod)
                    modGeneric.DisplayWarningMessage(lclsPensionFunds.Item(1).PensionFundName & " for employee " & gobjGlobalData.CurrentEmployee.Surname & _
                        ", " & gobjGlobalData.CurrentEmployee.Forenames & _
                        " is associated with a different company." & vbNewLine _
                        & vbNewLine & "Please check pension in Employee Maintenance.")
                    Exit Function
                Else
                    ' A non-default qualifying scheme with employee contributions means the
                    ' employee is already in a qualifying pension. A net pay arrangement is noted
                    ' for AddAEPensionToPayPension.
                    If lclsPensionFunds.Item(1).QualifyingScheme = True Then
                        If lrecPayPensionFund.MPEE > 0 Or lrecPayPensionFund.EePercent > 0 Then
                            If lclsPensionFunds.Item(1).DefaultAEPension = False Then
                                If lclsPensionFunds.Item(1).NetPayArrangement = True Then
                                    lblnPaySalSacReads = True
                                End If
                                ' A pay dated before the company's duty start marks the employee
                                ' as in a qualifying scheme before staging, which later blocks AE
                                ' unless that scheme has ceased. Each Employee save in this
                                ' function first turns a Sent portal row status into
                                ' SendAndUpdate.
                                If rblnStaged = False Then
                                    If CDate2Julian(mObjPay.PayDate) < CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) Then
                                        gobjGlobalData.CurrentEmployee.EmpInQualifyingSchemePriorToStaging = True
                                        If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                            gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                                        End If
                                        gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                                    End If
                                End If
                                ' Records that an eligible-jobholder trigger happened while the
                                ' qualifying pension was running, which stops the ceased-scheme
                                ' check further down from applying.
                                If gobjGlobalData.CurrentEmployee.AECategory = GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.Worker Or rblnEJThisPeriod = True Then

                                    gobjGlobalData.CurrentEmployee.EJTriggeredDuringQualifyingPension = True
                                    If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                        gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                                    End If
                                    gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Taken from the last AE pay row; when True, the salary exchange refund below leaves
            ' the ER NIC reinvestment and saving on mObjPay unchanged.
            If lrecPayPensionFund.AEPension = True Then
                lblnSalSacPension = lrecPayPensionFund.ERNISavingIncluded
            End If
        Next

        If Not (mcolEmployeePensionFunds Is Nothing) Then

            ' Values are cleared for re-enrolment before the AE funds are examined, so the opt-out
            ' and opt-in branches see the reset state.
            If Reenrol = True Then
                ClearValuesForReenrolment()
            End If

            ' Only AE funds are processed; lblnPensionForNetPayCreated becomes True when at least
            ' one exists, and that stops the default AE fund from being inserted later.
            For Each lclsEmployeePensionFund In mcolEmployeePensionFunds.CollectionObj
                If lclsEmployeePensionFund.AEPension = True Then  'Only process AE Pension Funds
                    lenumAEPostponementState = lclsEmployeePensionFund.enmPostponementState

                    ' Fills ldtmReenrolmentDate from the opt-in enrolment date and the PRP; it is
                    ' the date the opt-in branches test.
                    AddOnePeriodToDate(gobjGlobalData.CurrentEmployee.OptInEnrolment, ldtmPRPStartDate, ldtmPRPEndDate, ldtmReenrolmentDate)

                    lblnPensionForNetPayCreated = True

                    ' The jobholder opt-out date is used when it holds a real date; otherwise the
                    ' date the employee last opted out is used.
                    If gobjGlobalData.CurrentEmployee.JobholderOptOut.ToString("dd/MM/yyyy") > #1/1/1901# Then
                        dtmDateEmpOptedOut = gobjGlobalData.CurrentEmployee.JobholderOptOut
                    Else
                        dtmDateEmpOptedOut = gobjGlobalData.CurrentEmployee.DateEmpLastOptedOut
                    End If
                    ' The fund's own end date is used when it is past the default; otherwise the
                    ' date the employee ceased contributions is used.
                    If lclsEmployeePensionFund.PensionEndDate.ToString("dd/MM/yyyy") > clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                        ldtmPEDate = lclsEmployeePensionFund.PensionEndDate
                    Else
                        ldtmPEDate = gobjGlobalData.CurrentEmployee.DateEmpCeasedContribs
                    End If

                    ' While re-enrolling, the opt-out and opt-in handling below is skipped
                    ' entirely.
                    If Reenrol = True Then
                    Else
                        'Removing Employee who has opted out 
                        If dtmDateEmpOptedOut <= ldtmPRPEndDate And dtmDateEmpOptedOut >= ldtmPRPStartDate And dtmDateEmpOptedOut > #1/1/1901# _
                            And dtmDateEmpOptedOut <> CDate("#12:00:00 AM#") And gobjGlobalData.CurrentCompany.DutyStart <> #1/1/1800# Then
                            ' Opted out within this PRP, so the pension is deactivated and the
                            ' contractual enrolment date is cleared. Code 1 requests a refund. The
                            ' fund row is not saved here; the refund block marks it OptedOut and
                            ' saves it.
                            gobjGlobalData.CurrentEmployee.ActiveAEPension = False
                            gobjGlobalData.CurrentEmployee.ContractualEnrolment = #1/1/1800# 'Ensures that the employee does not trigger reenrolment.
                            If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                            End If
                            gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                            lintEnrollmentOptOut = 1
                            lclsEmployeePensionFund.OptIn = 0
                            mblnOptOutNow = True
                        Else
                            ' The opt-in date falls inside this PRP and the pension is not active,
                            ' so this is an opt-in now. OptIn is 1, the category is recalculated
                            ' with the event flag set, and the fund is saved.
                            If ldtmReenrolmentDate <= ldtmPRPEndDate And ldtmReenrolmentDate >= ldtmPRPStartDate And ldtmReenrolmentDate <> #1/1/1800# _
                                And ldtmReenrolmentDate <> CDate("#12:00:00 AM#") And gobjGlobalData.CurrentCompany.DutyStart <> #1/1/1800# _
                                And gobjGlobalData.CurrentEmployee.OptInEnrolment <> CDate("30/12/1899") And gobjGlobalData.CurrentEmployee.ActiveAEPension = False Then
                                If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                    gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                                End If
                                gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                                mblnOptinNow = True
                                lclsEmployeePensionFund.OptIn = 1
                                lclsEmployeePensionFund.OptedOut = False
                                lintEnrollmentOptOut = 0
                                If rblnStaged = True Then
                                    PopulateEmployeeAECategory(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), ldtmPRPEndDate, Paye, vdblrdblPensionablePay3, rblnEJThisPeriod, True, GrossUpableQE, lblnEnrWorker)
                                End If
                                gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", lclsEmployeePensionFund)
                            Else
                                ' The opt-in date lies before this PRP and the fund has not yet
                                ' opted in, so this is a backdated opt-in. It is recorded with
                                ' OptIn 2.
                                If ldtmReenrolmentDate < ldtmPRPStartDate And ldtmReenrolmentDate > #1/1/1901# And ldtmReenrolmentDate <> CDate("#12:00:00 AM#") _
                                    And gobjGlobalData.CurrentCompany.DutyStart <> #1/1/1800# And gobjGlobalData.CurrentEmployee.OptInEnrolment <> CDate("30/12/1899") _
                                    And lclsEmployeePensionFund.OptIn = 0 Then
                                    If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                        gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                                    End If
                                    gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                                    mblnOptinNow = True
                                    lclsEmployeePensionFund.OptedOut = False
                                    lclsEmployeePensionFund.OptIn = 2
                                    gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", lclsEmployeePensionFund)
                                    If rblnStaged = True Then
                                        PopulateEmployeeAECategory(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), ldtmPRPEndDate, Paye, vdblrdblPensionablePay3, rblnEJThisPeriod, True, GrossUpableQE, lblnEnrWorker)
                                    End If
                                Else
                                    ' The opt-out date is on or before the PRP end and after the
                                    ' opt-in enrolment date. The code below then picks code 3
                                    ' (refund) or 2 (already handled) before deactivating the
                                    ' pension.
                                    If dtmDateEmpOptedOut <= ldtmPRPEndDate And dtmDateEmpOptedOut <> #1/1/1800# And dtmDateEmpOptedOut > #1/1/1901# _
                                        And gobjGlobalData.CurrentCompany.DutyStart <> #1/1/1800# _
                                        And CDate2Julian(gobjGlobalData.CurrentEmployee.OptInEnrolment) < CDate2Julian(dtmDateEmpOptedOut) Then
                                        'Check for Backdated OptIn
                                        If mblnOptOutNow = True And mblnHasBeenCalculated = True And lclsEmployeePensionFund.OptedOut = True Then
                                            ' An opt-out already applied by an earlier calculation
                                            ' of this pay is refunded again.
                                            lintEnrollmentOptOut = 3
                                        Else
                                            ' VB evaluates And before Or. So code 3 follows either
                                            ' when an opted-out fund has no Opt_In history by the
                                            ' first lookup, or when the second Opt_In lookup finds
                                            ' history.
                                            If dtmDateEmpOptedOut <= ldtmPRPEndDate And lclsEmployeePensionFund.OptedOut = True And DoesAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, GalneRen.AutoEnrolment.Enums.Activities.Opt_In, False, ldtmPRPStartDate) = False Or DoesAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, GalneRen.AutoEnrolment.Enums.Activities.Opt_In, True, ldtmPRPStartDate) = True Then
                                                lintEnrollmentOptOut = 3
                                            Else
                                                ' An opted-out fund with no new opt-in gets code 2,
                                                ' which skips the refund; a fund not yet flagged
                                                ' opted out is refunded now.
                                                If lclsEmployeePensionFund.OptedOut = True Then
                                                    lintEnrollmentOptOut = 2
                                                Else
                                                    lintEnrollmentOptOut = 3
                                                    mblnOptOutNow = True
                                                End If
                                            End If
                                        End If

                                        gobjGlobalData.CurrentEmployee.ActiveAEPension = False
                                        gobjGlobalData.CurrentEmployee.ContractualEnrolment = #1/1/1800# 'Ensures that the employee does not trigger reenrolment.
                                        If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                            gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                                        End If
                                        gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                                        lclsEmployeePensionFund.OptIn = 0
                                        gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", lclsEmployeePensionFund)
                                    Else
                                        'reenrolement
                                        If ldtmPEDate > #1/1/1901# And ldtmPEDate > gobjGlobalData.CurrentEmployee.OptInEnrolment And CDate2Julian(ldtmPEDate) < CDate2Julian(ldtmPRPEndDate) _
                                            And (gobjGlobalData.CurrentCompany.ReEnrolmentDate <= clsDefaultColumnValues.dtm_DEFAULT_VALUE Or CDate2Julian(gobjGlobalData.CurrentCompany.ReEnrolmentDate) > CDate2Julian(ldtmPRPEndDate)) Then
                                            ' Re-enrolment because the pension ended after the
                                            ' opt-in and before the PRP end, while the company
                                            ' re-enrolment date is unset or still after the PRP
                                            ' end.
                                            lblnReenrolEmployee = True
                                        Else
                                            ' Re-enrolment because both the pension end date and
                                            ' the PRP end are past a set company re-enrolment
                                            ' date.
                                            If CDate2Julian(ldtmPEDate) > CDate2Julian(gobjGlobalData.CurrentCompany.ReEnrolmentDate) And CDate2Julian(ldtmPRPEndDate) > CDate2Julian(gobjGlobalData.CurrentCompany.ReEnrolmentDate) And gobjGlobalData.CurrentCompany.ReEnrolmentDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                                                lblnReenrolEmployee = True

                                            Else
                                                ' Re-enrolment because the pension ended during the
                                                ' year before a set company re-enrolment date,
                                                ' provided the three-year test found no
                                                ' re-enrolment.
                                                If CDate2Julian(ldtmPEDate) < CDate2Julian(gobjGlobalData.CurrentCompany.ReEnrolmentDate) And gobjGlobalData.CurrentCompany.ReEnrolmentDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE And Reenrol = False And CDate2Julian(ldtmPEDate) > CDate2Julian(DateAdd(DateInterval.Year, -1, gobjGlobalData.CurrentCompany.ReEnrolmentDate)) Then
                                                    lblnReenrolEmployee = True

                                                End If

                                            End If

                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' During the DB transitional period, with no opt-in now, the employee is
                    ' treated as unstaged, which skips all staged enrolment and postponement
                    ' logic. Once the PRP starts after that period, the worker postponement date
                    ' is reset to the default.
                    If lclsEmployeePensionFund.DBTransitionalPeriod = True And ldtmPRPEndDate <= AEPhasingDates.dtmDB_TRANSITIONAL_PERIOD_END And mblnOptinNow = False Then
                        mblnDBTransitionalPeriod = True
                        rblnStaged = False
                    Else
                        If lclsEmployeePensionFund.DBTransitionalPeriod = True And ldtmPRPStartDate > AEPhasingDates.dtmDB_TRANSITIONAL_PERIOD_END Then
                            gobjGlobalData.CurrentEmployee.WorkerPostponeDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE
                        End If
                    End If
                End If
            Next

            ' Refund path for codes 1 and 3. RefundPension fills the four no-pay amounts; a
            ' failure becomes a pay anomaly during bulk processing or a warning otherwise.
            If lintEnrollmentOptOut = 1 Or lintEnrollmentOptOut = 3 Then

                If RefundPension(llngPensionFundAE, ldblNoPayRefundEENorm, ldblNoPayRefundERNorm, ldblNoPayRefundERAVC, ldblNoPayRefundEEAVC) = False Then
                    If gobjGlobalData.BulkProcess = True Then
                        lblnPayAnomalyDeleted = InsertReportPayAnomalyRecord(vstrEmployee, vstrStaffNumber, "Pension Refund Failed", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                    Else
                        DisplayWarningMessage("Pension Refund Failed")
                    End If
                Else
                    rblnRefund = True
                End If

                ' For a salary exchange pension, the employer and employee S&S refunds are negated
                ' onto mObjPay unless the AE pay row already includes the ER NI saving. The saving
                ' is rounded through a two-decimal string, so 3.456 gives -3.46.
                If RefundSalaryExchangePension(ldblEmployeesPensionQualify, ldblNoPayRefundEEAVCSandS, ldblNoPayRefundEESandS, ldblNoPayRefundERSandS, lstrSalarySacPensionName) Then
                    If Not (lblnSalSacPension = True) Then
                        mObjPay.ErNICReinvestment = -ldblNoPayRefundERSandS
                        mObjPay.ErNICSaving = CDbl((-ldblNoPayRefundEESandS).ToString("0.00"))
                    End If
                    ' The main refund addition uses the scheme name without the AVC suffix, and
                    ' the AVC refund makes sure the suffix is present. A name ending in " AVC"
                    ' therefore gives one addition named without it and one with it.
                    If ldblEmployeesPensionQualify <> 0 Then
                        lstrSalarySacPensionName = lstrSalarySacPensionName.Replace(" AVC", "")
                        AddSalaryExchangeAddition(True, -ldblEmployeesPensionQualify, lstrSalarySacPensionName)
                    End If
                    If ldblNoPayRefundEEAVCSandS <> 0 Then
                        If lstrSalarySacPensionName.Contains(" AVC") = False Then
                            lstrSalarySacPensionName = lstrSalarySacPensionName & " AVC"
                        End If
                        AddSalaryExchangeAddition(False, -ldblNoPayRefundEEAVCSandS, lstrSalarySacPensionName)
                    End If
                    mblnRefundSalarySacPension = True
                End If

                'Removes Employee Pension from View in Pay Update
                For Each lclsEmployeePensionFund In mcolEmployeePensionFunds.CollectionObj
                    ' Every AE fund is marked opted out and saved, which hides it from the pension
                    ' view in pay update.
                    If lclsEmployeePensionFund.AEPension = True Then
                        lclsEmployeePensionFund.OptedOut = True
                        gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", lclsEmployeePensionFund)

                    End If
                Next
                ' A successful refund with a non-zero AVC or employee normal amount needs an AE
                ' pay row to carry it; one is added when none exists. The employer normal amount
                ' is not part of this test.
                If rblnRefund = True And ldblNoPayRefundERAVC + ldblNoPayRefundEEAVC + ldblNoPayRefundEENorm <> 0 Then
                    For Each lrecPayPensionFund In mcolPayPensionFunds.CollectionObj

                        If lrecPayPensionFund.AEPension = True Then
                            lblnAutoEnrolmentRefundExists = True
                        End If
                    Next
                    If lblnAutoEnrolmentRefundExists = False Then
                        lrecPensionFund2 = New VELRERIX.clsPensionFund
                        AddAEPensionToPayPension(lrecPensionFund2, lblnPayPensionAdded, lstrFKLUPensionSchemeTypeAE, lstrFKLUPensionSchemeTypeAEL, lstrFKLUPensionSchemeTypeAEClerical, lblnPaySalSacReads, ldblAEPay)
                    End If
                End If

                ' Percentages are switched off and the refunded amounts are set as negative fixed
                ' values, rounded through the currency format. ER AVC goes to EmpAVCValue, EE AVC
                ' to GovPenContribution, EE normal to MPEE and ER normal to MPER.
                For Each lrecPayPensionFund In mcolPayPensionFunds.CollectionObj
                    If lrecPayPensionFund.AEPension = True Then
                        lrecPayPensionFund.EePercent = 0
                        lrecPayPensionFund.ErPercent = 0
                        lrecPayPensionFund.EeAVCPercentage = False
                        lrecPayPensionFund.EEPerAVCValue = 0
                        lrecPayPensionFund.EmpAVCValue = CDbl(FormatString(CStr(-ldblNoPayRefundERAVC), mstr_CURRENCY_FORMAT))
                        lrecPayPensionFund.GovPenContribution = CDbl(FormatString(CStr(-ldblNoPayRefundEEAVC), mstr_CURRENCY_FORMAT))
                        lrecPayPensionFund.EmployeePercentage = False
                        lrecPayPensionFund.EmployerPercentage = False
                        lrecPayPensionFund.MPEE = CDbl(FormatString(CStr(-ldblNoPayRefundEENorm), mstr_CURRENCY_FORMAT))
                        lrecPayPensionFund.MPER = CDbl(FormatString(CStr(-ldblNoPayRefundERNorm), mstr_CURRENCY_FORMAT))
                        rblnRefund = True
                    End If

                Next
            Else
                ' With no refund due, ReturnAEPension is called for the AE fund and the company.
                ReturnAEPension(llngPensionFundAE, gobjGlobalData.CurrentCompany.PKCompany)
            End If
        End If


        ' Decides blnSll, whether the employee may be postponed, for staged employees with no
        ' postponement state. lclsEmployeePensionFund is the last fund left by the loop, so the
        ' test is skipped when there were no funds.
        If rblnStaged = True And lenumAEPostponementState = modEnums.qgPostponementType.qgNone And Not (lclsEmployeePensionFund Is Nothing) Then
            If lclsEmployeePensionFund.DBTransitionalPeriod = True Then
                blnSll = False

            Else

                ' For employees who joined on or after the duty start, an employer postponement
                ' still running gives True. Otherwise the result is True only when a worker
                ' postponement date is set and NoPostponement is False; the other three
                ' combinations give False.
                If CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) >= CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) Then
                    If gobjGlobalData.CurrentEmployee.EmpPostponementEndDate >= ldtmPRPEndDate Then
                        blnSll = True
                    Else
                        If gobjGlobalData.CurrentEmployee.WorkerPostponeDate <= clsDefaultColumnValues.dtm_DEFAULT_VALUE And gobjGlobalData.CurrentEmployee.NoPostponement = True Then
                            blnSll = False
                        Else
                            If gobjGlobalData.CurrentEmployee.WorkerPostponeDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE And gobjGlobalData.CurrentEmployee.NoPostponement = True Then
                                blnSll = False
                            Else
                                If gobjGlobalData.CurrentEmployee.WorkerPostponeDate <= clsDefaultColumnValues.dtm_DEFAULT_VALUE And gobjGlobalData.CurrentEmployee.NoPostponement = False Then
                                    blnSll = False
                                Else
                                    If gobjGlobalData.CurrentEmployee.WorkerPostponeDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE And gobjGlobalData.CurrentEmployee.NoPostponement = False Then
                                        blnSll = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    ' For employees who joined before the duty start, NoPostponement rules
                    ' postponement out. Otherwise it applies while the PRP end is within the
                    ' worker or employer postponement date.
                    If gobjGlobalData.CurrentEmployee.NoPostponement = True Then
                        blnSll = False
                    Else
                        If ldtmPRPEndDate <= gobjGlobalData.CurrentEmployee.WorkerPostponeDate Then
                            blnSll = True
                            lenumPostponementType = 0
                        Else
                            If gobjGlobalData.CurrentEmployee.EmpPostponementEndDate > ldtmPRPEndDate Then
                                blnSll = True
                            Else
                                blnSll = False
                            End If
                        End If
                    End If
                End If
            End If
            ' A new postponement needs no worker postponement date yet, no opt-in or opt-out this
            ' period, blnSll True and an age over 21, so an age of exactly 21 does not qualify.
            lintAge = Age(gobjGlobalData.CurrentEmployee.DOB, mObjPay.PayDate, 0)
            ' Age is measured at the pay date. An employer postponement end past this PRP starts
            ' postponement; if no postponement end is set, a worker postponement date is computed
            ' from the PRP start and stored on the employee.
            If (gobjGlobalData.CurrentEmployee.WorkerPostponeDate <= #1/1/1901# And mblnOptinNow = False And lintEnrollmentOptOut = 0 And blnSll = True And lintAge > 21) Then
                If gobjGlobalData.CurrentEmployee.EmpPostponementEndDate > ldtmPRPEndDate Then
                    lblnStartPostponement = True
                Else
                    If gobjGlobalData.CurrentEmployee.EmpPostponementEndDate <= clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                        llngPF = gobjGlobalData.PayFrequency
                        ReturnPostponementDate(llngPF, ldtmPRPStartDate, ldtmPostponementDate, lenumPostponementType, mObjPay.TaxWM, mObjPay.FKLUPayFrequency, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod, gobjGlobalData.CurrentCompany.enmPayPeriodPRPType, gobjGlobalData.CurrentEmployee.PKEmployee, gobjGlobalData.CurrentEmployee.JoinDate, gobjGlobalData.CurrentEmployee.FKLUPayFrequency)
                        gobjGlobalData.CurrentEmployee.WorkerPostponeDate = ldtmPostponementDate
                    End If
                End If

            End If

        End If

        ' Staged employees with no stored pension funds take the first qualifying scheme of the
        ' company as their AE fund, and that sets the enrolment flag.
        If rblnStaged = True Then
            If mcolEmployeePensionFunds Is Nothing Then
                lclsPensionFunds = New VELRERIX.clsPensionFunds
                If gobjVELRERIX.TorteTecSelectPensionFundsForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), lclsPensionFunds) = True Then
                    For Each lclsPensionFund In lclsPensionFunds.CollectionObj
                        If lclsPensionFund.QualifyingScheme = True Then
                            lrecPensionFund2 = lclsPensionFund
                            llngPensionFundAE = lclsPensionFund.PKPensionFund
                            lblnAutoEnrolEmployee = True
                            Exit For
                        End If
                    Next
                End If
            End If

            'Inserts AE Pension into Pension Funds
            If lblnPensionForNetPayCreated = False Then
                ' When no AE fund exists, the company allows assessment, and the employee was not
                ' in a qualifying scheme before staging, an AE employee pension fund is created
                ' from the company fund matching llngPensionFundAE.
                If gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers = True And gobjGlobalData.CurrentEmployee.EmpInQualifyingSchemePriorToStaging = False Then
                    If lblnPayPensionAdded = False Then
                        lclsCompanyPension = New VELRERIX.clsPensionFunds
                        If gobjVELRERIX.TorteTecSelectPensionFundsForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), lclsCompanyPension) = True Then
                            With lclsCompanyPension
                                For Each lclsPensionFund In .CollectionObj
                                    ' Exit For leaves lclsPensionFund on the matched company fund,
                                    ' whose rates and settings are copied below.
                                    If lclsPensionFund.PKPensionFund = llngPensionFundAE Then
                                        lblnAutoEnrolEmployee = True
                                        Exit For
                                    End If
                                Next
                            End With
                        End If
                        If lblnAutoEnrolEmployee = True Then
                            'add an employee pension fund entry so it can be used in calculations.                          
                            mcolEmployeePensionFunds = New VELRERIX.clsEmployeePensionFunds
                            ' The collection is replaced with a new one holding only the AE fund,
                            ' so earlier rows are no longer in memory for the rest of this call.
                            lclsEmployeePensionFund = mcolEmployeePensionFunds.Add("")
                            With lclsEmployeePensionFund
                                .EmployeePercentage = True
                                .EePercent = lclsPensionFund.EePercentage
                                .EmployerPercentage = True
                                .ErPercent = lclsPensionFund.ErPercentage
                                .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                                .FKPensionFund = llngPensionFundAE
                                ' Scheme type from the fund: type A when ECONSCONSelection is 2,
                                ' else B for a net pay arrangement, else H.
                                If lclsPensionFund.ECONSCONSelection = 2 Then
                                    .FKLUPensionSchemeType = lstrFKLUPensionSchemeTypeAE
                                Else
                                    If lclsPensionFund.NetPayArrangement = True Then
                                        .FKLUPensionSchemeType = lstrFKLUPensionSchemeTypeAEL
                                    Else
                                        .FKLUPensionSchemeType = lstrFKLUPensionSchemeTypeAEClerical
                                    End If
                                End If
                                .FKAEGroup = lclsPensionFund.FKAEGroup
                                .FKPaymentSource = lclsPensionFund.FKPaymentSource
                                .MainPension = False
                                .AEPension = True
                                ' A key of -1 marks the row as new for the insert below; the low
                                ' end date keeps the pension-end checks from treating it as ended.
                                .PKEmployeePensionFund = -1
                                .SalaryExchange = lclsPensionFund.SalaryExchange
                                .ErNICReinvestment = lclsPensionFund.ErNICReinvestment

                                .PensionEndDate = #1/1/1800#

                            End With
                            lblnPayPensionAdded = True
                            gobjVELRERIX.TorteTecInsertEntity("EmployeePensionFund", lclsEmployeePensionFund, -1)
                        End If
                    End If
                End If
            End If
            ' A running employer postponement overrides enrolment. Otherwise, for an EJ this
            ' period with EJ postponement enabled and no active pension or DB transitional period,
            ' the EJ postponement date is set from the previous PRP.
            If gobjGlobalData.CurrentEmployee.EmpPostponementEndDate > ldtmPRPEndDate Then
                lblnStartPostponement = True

            Else
                If lclsEmployeePensionFund IsNot Nothing Then

                    If (Reenrol = False) And (rblnEJThisPeriod = True) And gobjGlobalData.CurrentCompany.EnableEJPostponement = True And gobjGlobalData.CurrentEmployee.ActiveAEPension = False And lclsEmployeePensionFund.DBTransitionalPeriod = False Then
                        ReturnPreviousPayReferencePeriod(ldtmLastPayRefPeriodStart, ldtmAENotPostPayDate, ldtmPRPStartDate, ldtmPRPEndDate, mObjPay.FKLUPayFrequency)
                        SetEJPostponementDate(gobjGlobalData.PayFrequency, ldtmPRPStartDate, ldtmPRPEndDate, ldtmLastPayRefPeriodStart, ldtmAENotPostPayDate)
                    End If
                End If
            End If

            If CDate2Julian(dtmDateEmpOptedOut) < CDate2Julian(ldtmPRPStartDate) And gobjGlobalData.CurrentEmployee.JobholderOptOut <> #1/1/1800# Then
            End If

            ' Main assessment for an inactive pension when the company allows assessment and no
            ' re-enrolment was found. The previous PRP is computed first; its start and last date
            ' form the window used for the ceased-scheme and worker-postponement tests.
            If gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers = True And gobjGlobalData.CurrentEmployee.ActiveAEPension = False And lblnReenrolEmployee <> True Then
                ReturnPreviousPayReferencePeriod(ldtmLastPayRefPeriodStart, ldtmAENotPostPayDate, ldtmPRPStartDate, ldtmPRPEndDate, mObjPay.FKLUPayFrequency)
                If Not (mcolEmployeePensionFunds Is Nothing) Then
                ' Finds an end date on another fund with a real date; if several have one, the
                ' last row read wins.
                For Each lrecEmployeePensionFund In mcolEmployeePensionFunds.CollectionObj
                    If lrecEmployeePensionFund.PKEmployeePensionFund <> lclsEmployeePensionFund.PKEmployeePensionFund And CDate2Julian(lrecEmployeePensionFund.PensionEndDate) > CDate2Julian(#1/1/1901#) Then
                        ldtmOtherPensionEndDate = lrecEmployeePensionFund.PensionEndDate
                    End If
                Next
                End If
                'This checks that a default AE Pension has been set up
                If lclsEmployeePensionFund Is Nothing Then
                    ' Without an AE fund there is nothing to enrol into, so the function stops
                    ' here, returning False and without the final Employee save.
                    DisplayWarningMessage("You must set up a default AE Pension in Company Maintenance for Auto Enrolment.")
                    Exit Function
                Else
                    ' An employee in a qualifying scheme before staging becomes enrollable if that
                    ' scheme ceased during the previous PRP. This is shown by the opt-out date,
                    ' this fund's end, or another fund's end falling in the window.
                    If gobjGlobalData.CurrentEmployee.EmpInQualifyingSchemePriorToStaging = True And gobjGlobalData.CurrentEmployee.EJTriggeredDuringQualifyingPension = False Then
                        If (CDate2Julian(dtmDateEmpOptedOut) <= CDate2Julian(ldtmAENotPostPayDate) And CDate2Julian(dtmDateEmpOptedOut) >= CDate2Julian(ldtmLastPayRefPeriodStart)) _
                            Or (CDate2Julian(ldtmPEDate) <= CDate2Julian(ldtmAENotPostPayDate) And CDate2Julian(ldtmPEDate) >= CDate2Julian(ldtmLastPayRefPeriodStart)) _
                        Or (CDate2Julian(ldtmOtherPensionEndDate) <= CDate2Julian(ldtmAENotPostPayDate) And CDate2Julian(ldtmOtherPensionEndDate) >= CDate2Julian(ldtmLastPayRefPeriodStart)) Then
                            mblnEnrolledAfterCeasedQualifyingScheme = True
                        End If
                    End If

                    ' Decision ladder where the first matching rung wins: postponement starting,
                    ' EJ postponement, an uncesed prior scheme, refund or opt-out, contractual
                    ' date, worker postponement, re-enrolment, past opt-out, and opt-in
                    ' assessment. If no rung sets it, lblnAutoEnrolEmployee keeps the value set
                    ' earlier when picking the AE fund.
                    If lblnStartPostponement = True And mblnOptinNow = False Then
                        lblnAutoEnrolEmployee = False
                        Reenrol = False

                    Else
                        ' Still within the EJ postponement date, with it enabled and no DB
                        ' transitional period, so the worker is marked postponed instead of
                        ' enrolled.
                        If CDate2Julian(ldtmPRPEndDate) <= CDate2Julian(gobjGlobalData.CurrentEmployee.EJPostponementDate) And gobjGlobalData.CurrentCompany.EnableEJPostponement = True And lclsEmployeePensionFund.DBTransitionalPeriod = False Then
                            lblnAutoEnrolEmployee = False
                            mblnPostponedWorker = True
                        Else
                            ' Still in the qualifying scheme from before staging, which has not
                            ' ceased, and no opt-in now, so no enrolment.
                            If gobjGlobalData.CurrentEmployee.EmpInQualifyingSchemePriorToStaging = True And mblnEnrolledAfterCeasedQualifyingScheme = False And mblnOptinNow = False Then
                                lblnAutoEnrolEmployee = False
                                Reenrol = False
                            Else
                                ' VB evaluates And before Or, so a refund alone blocks enrolment.
                                ' A non-zero opt-out code blocks it only when the worker
                                ' postponement date is outside the previous PRP window.
                                If rblnRefund = True Or lintEnrollmentOptOut <> 0 And Not (CDate2Julian(gobjGlobalData.CurrentEmployee.WorkerPostponeDate) >= CDate2Julian(ldtmLastPayRefPeriodStart) And _
                                    CDate2Julian(gobjGlobalData.CurrentEmployee.WorkerPostponeDate) <= CDate2Julian(ldtmAENotPostPayDate)) Then
                                    lblnAutoEnrolEmployee = False
                                    Reenrol = False
                                Else
                                    ' The contractual enrolment date has been reached and is set,
                                    ' so enrolment goes ahead and previous records are checked.
                                    If CDate2Julian(ldtmPRPEndDate) >= CDate2Julian(gobjGlobalData.CurrentEmployee.ContractualEnrolment) And gobjGlobalData.CurrentEmployee.ContractualEnrolment <> #1/1/1800# Then
                                        lblnAutoEnrolEmployee = True
                                        lblnCheckForPreviousRecords = True
                                    Else
                                        ' Still within a worker or employer postponement with
                                        ' blnSll True, no opt-in and no postponement state, so the
                                        ' worker is postponed. A pending qualifying transfer still
                                        ' gets its AE pay row.
                                        If (CDate2Julian(ldtmPRPEndDate) <= CDate2Julian(gobjGlobalData.CurrentEmployee.WorkerPostponeDate) Or CDate2Julian(ldtmPRPEndDate) <= CDate2Julian(gobjGlobalData.CurrentEmployee.EmpPostponementEndDate)) And blnSll = True And mblnOptinNow = False _
                                            And lenumAEPostponementState = modEnums.qgPostponementType.qgNone Then
                                            mblnPostponedWorker = True
                                            lblnAutoEnrolEmployee = False
                                            Reenrol = False
                                            If gobjGlobalData.CurrentEmployee.QualTransferToAE = True Then
                                                AddAEPensionToPayPension(lrecPensionFund2, lblnPayPensionAdded, lstrFKLUPensionSchemeTypeAE, lstrFKLUPensionSchemeTypeAEL, lstrFKLUPensionSchemeTypeAEClerical, lblnPaySalSacReads, ldblAEPay)
                                            End If
                                        Else
                                            ' Three-year re-enrolment enrols regardless of the
                                            ' remaining tests.
                                            If Reenrol = True Then
                                                lblnAutoEnrolEmployee = True
                                            Else
                                                ' A past opt-out, found by PensionHasBeenOptedOut or
                                                ' by an opt-out date before this PRP, blocks
                                                ' enrolment. Without an opt-in now, this holds
                                                ' unless the worker postponement date falls inside
                                                ' the previous PRP window.
                                                If (PensionHasBeenOptedOut(gobjGlobalData.CurrentEmployee.PKEmployee, ldtmOptedOutDate) Or CDate2Julian(dtmDateEmpOptedOut) < CDate2Julian(ldtmPRPStartDate) And dtmDateEmpOptedOut > #1/1/1800#) And mblnOptinNow = False _
                                                    And Not (CDate2Julian(gobjGlobalData.CurrentEmployee.WorkerPostponeDate) >= CDate2Julian(ldtmLastPayRefPeriodStart) And _
                                                    CDate2Julian(gobjGlobalData.CurrentEmployee.WorkerPostponeDate) <= CDate2Julian(ldtmAENotPostPayDate)) Then
                                                    lblnAutoEnrolEmployee = False
                                                Else
                                                    ' Enrols when the date for assessing after opt-in
                                                    ' has been reached, or when the employee is opting
                                                    ' in now.
                                                    If CDate2Julian(gobjGlobalData.CurrentEmployee.AssessAfterOptIn) <= CDate2Julian(ldtmPRPEndDate) Or mblnOptinNow = True Then
                                                        lblnAutoEnrolEmployee = True
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                ' When not enrolling, the ceased-qualifying-scheme flag is cleared so it does not
                ' reach later steps.
                If lblnAutoEnrolEmployee = False Then
                    mblnEnrolledAfterCeasedQualifyingScheme = False
                Else
                    ' AutoEnrolPension performs the enrolment; on False, nothing is added and the
                    ' ceased-scheme flag is cleared.
                    If AutoEnrolPension(llngPF, ldtmPRPStartDate, ldtmPRPEndDate, blnSll, mblnOptinNow, lblnCheckForPreviousRecords, rblnEJThisPeriod) = True Then
                        ' VB evaluates And before Or, so the AE pay row is added for a first
                        ' payment, or for a second payment in a PRP that has no
                        ' EmployeeAutoEnrolled history yet. This keeps a second payment from
                        ' adding the row again.
                        If SecondPayment = 0 Or DoesAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolled, False, ldtmPRPStartDate) = False And SecondPayment > 0 Then
                            AddAEPensionToPayPension(lrecPensionFund2, lblnPayPensionAdded, lstrFKLUPensionSchemeTypeAE, lstrFKLUPensionSchemeTypeAEL, lstrFKLUPensionSchemeTypeAEClerical, lblnPaySalSacReads, ldblAEPay)
                            ' Restores the values saved from the earlier calculation of this pay
                            ' onto the AE pay row just added.
                            If lblnPayPensionSet = True Then
                                SetAEPayPensionFundValues()
                            End If
                            If lblnPayPensionAdded = False Then
                                If gobjGlobalData.BulkProcess = False Then
                                    DisplayInformationMessage(gobjGlobalData.CurrentEmployee.Forenames & " " & gobjGlobalData.CurrentEmployee.Surname & " must be enrolled into an Auto Enrolment scheme. No Auto Enrolment pension currently exists for them. The default company Auto Enrolment scheme will now be used.")
                                End If
                            End If
                            gobjGlobalData.CurrentEmployee.EJTriggeredDuringQualifyingPension = False
                            gobjGlobalData.CurrentEmployee.QualTransferToAE = False
                            mblnAutoEnrolEmployee = True
                            ' When AddAEPensionToPayPension added nothing, the default company AE
                            ' fund from lrecPensionFund2 becomes both a new employee pension fund
                            ' row, which is inserted, and a new pay pension row. The pay row
                            ' carries ldblAEPay as pensionable pay and the scheme keys copied from
                            ' the employee row.
                            If lblnPayPensionAdded = False Then
                                mcolEmployeePensionFunds = New VELRERIX.clsEmployeePensionFunds
                                lclsEmployeePensionFund = mcolEmployeePensionFunds.Add("")
                                With lclsEmployeePensionFund
                                    .EmployeePercentage = True
                                    .EePercent = lrecPensionFund2.EePercentage
                                    .EmployerPercentage = True
                                    .ErPercent = lrecPensionFund2.ErPercentage
                                    .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                                    .FKPensionFund = lrecPensionFund2.PKPensionFund
                                    If lrecPensionFund2.ECONSCONSelection = 2 Then
                                        .FKLUPensionSchemeType = lstrFKLUPensionSchemeTypeAE
                                    Else
                                        If lrecPensionFund2.NetPayArrangement = True Then
                                            .FKLUPensionSchemeType = lstrFKLUPensionSchemeTypeAEL
                                        Else
                                            .FKLUPensionSchemeType = lstrFKLUPensionSchemeTypeAEClerical
                                        End If
                                    End If
                                    .FKAEGroup = lrecPensionFund2.FKAEGroup
                                    .FKPaymentSource = lrecPensionFund2.FKPaymentSource
                                    .MainPension = False
                                    .AEPension = True
                                    .PKEmployeePensionFund = -1
                                    .SalaryExchange = lrecPensionFund2.SalaryExchange
                                    .ErNICReinvestment = lrecPensionFund2.ErNICReinvestment
                                End With
                                gobjVELRERIX.TorteTecInsertEntity("EmployeePensionFund", lclsEmployeePensionFund, -1)
                                lrecPayPensionFund = mcolPayPensionFunds.Add("")
                                With lrecPayPensionFund
                                    .EmployeePercentage = True
                                    .EePercent = lclsEmployeePensionFund.EePercent
                                    .EePensionablePay = ldblAEPay
                                    .EmployerPercentage = True
                                    .ErPercent = lrecPensionFund2.ErPercentage
                                    .FKPay = mObjPay.PKPay
                                    .FKLUPensionSchemeType = lclsEmployeePensionFund.FKLUPensionSchemeType
                                    .FKAEGroup = lclsEmployeePensionFund.FKAEGroup
                                    .FKPaymentSource = lclsEmployeePensionFund.FKPaymentSource
                                    .FKPensionFund = lrecPensionFund2.PKPensionFund
                                    .MainPension = False
                                    .AEPension = True
                                    .SalaryExchange = lrecPensionFund2.SalaryExchange
                                End With
                            End If
                        End If
                        ' A successful AutoEnrolPension marks the pension active and saves the
                        ' employee, whether or not a pay row was added here.
                        gobjGlobalData.CurrentEmployee.ActiveAEPension = True
                        If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                            gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                        End If
                        gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                    Else
                        mblnEnrolledAfterCeasedQualifyingScheme = False
                    End If
                End If

            Else
                ' With the PRP still inside the worker postponement, an AE fund chosen and no
                ' postponement state, nothing is done.
                If gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers = True And CDate2Julian(ldtmPRPEndDate) <= CDate2Julian(gobjGlobalData.CurrentEmployee.WorkerPostponeDate) _
                             And llngPensionFundAE > 0 And lenumAEPostponementState = modEnums.qgPostponementType.qgNone Then
                Else
                    ' Otherwise, where assessment is allowed and no re-enrolment was found, an AE
                    ' pay row is added for an inactive Worker or EJ, or for a not-yet-assessed
                    ' employee opting in. Employees in a qualifying scheme before staging are left
                    ' out.
                    If gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers = True And lblnReenrolEmployee <> True Then
                        'This will check if Pay is to be paid if the worker/new starter had opted in before qualifying.
                        If ((gobjGlobalData.CurrentEmployee.ActiveAEPension = False And (gobjGlobalData.CurrentEmployee.AECategory = GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.Worker Or rblnEJThisPeriod = True)) _
                            Or (Not gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers = True And (gobjGlobalData.CurrentEmployee.ActiveAEPension = False)) _
                            Or (gobjGlobalData.CurrentEmployee.ActiveAEPension = False And gobjGlobalData.CurrentEmployee.AECategory = GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.NotYetAssessed And mblnOptinNow = True)) _
                            And gobjGlobalData.CurrentEmployee.EmpInQualifyingSchemePriorToStaging = False Then
                            AddAEPensionToPayPension(lrecPensionFund2, lblnPayPensionAdded, lstrFKLUPensionSchemeTypeAE, lstrFKLUPensionSchemeTypeAEL, lstrFKLUPensionSchemeTypeAEClerical, lblnPaySalSacReads, ldblAEPay)
                        End If
                    End If
                End If
            End If
        End If

        ' Handles pension ends and re-enrolment for each stored fund. ldtmPEDate is the value left
        ' from the AE fund loop, so the end-date test gives the same result for every row.
        If Not (mcolEmployeePensionFunds Is Nothing) Then
            lclsPensionFunds = New VELRERIX.clsPensionFunds
            For Each lclsEmployeePensionFund In mcolEmployeePensionFunds.CollectionObj

                ' If the pension ends inside this PRP and the user is in QPayMode, the pay rows of
                ' a default AE fund are removed and mblnPensionEndDate is set.
                If CDate2Julian(ldtmPEDate) <= CDate2Julian(ldtmPRPEndDate) And ldtmPEDate >= ldtmPRPStartDate _
                    And gobjGlobalData.CurrentUser.QPayMode = True Then
                    If gobjVELRERIX.TorteTecSelectEntity("Pensionfund", lclsEmployeePensionFund.FKPensionFund, lclsPensionFunds) Then
                        If lclsPensionFunds.Item(1).DefaultAEPension = True Then
                            llngPensionFund = lclsEmployeePensionFund.FKPensionFund

                            ' lintPensionCount tracks the 1-based position of the pay row so it
                            ' can be passed to Remove.
                            For Each lrecPayPensionFund In mcolPayPensionFunds.CollectionObj
                                lintPensionCount = lintPensionCount + 1
                                If lrecPayPensionFund.FKPensionFund = llngPensionFund Then
                                    If lrecPayPensionFund.FKPensionFund = llngPensionFund Then
                                        mcolPayPensionFunds.Remove(lintPensionCount)
                                    End If
                                End If
                            Next
                            mblnPensionEndDate = True
                        End If
                    End If
                Else

                    ' An opted-out fund is reset to not opted out when the worker postponement
                    ' date falls in the previous PRP window and there is no postponement state.
                    If lclsEmployeePensionFund.OptedOut = True And (CDate2Julian(gobjGlobalData.CurrentEmployee.WorkerPostponeDate) >= CDate2Julian(ldtmLastPayRefPeriodStart) And _
                                    CDate2Julian(gobjGlobalData.CurrentEmployee.WorkerPostponeDate) <= CDate2Julian(ldtmAENotPostPayDate)) And lenumAEPostponementState = modEnums.qgPostponementType.qgNone Then
                        lclsEmployeePensionFund.OptedOut = False
                        gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", lclsEmployeePensionFund)
                    End If
                End If
                ' Re-enrolment clears the active pension, the enrolment flag for this call and the
                ' fund's opt-in. The employee must then be enrolled again by a later assessment.
                If lblnReenrolEmployee = True Then
                    If lclsEmployeePensionFund.AEPension = True Then
                        gobjGlobalData.CurrentEmployee.ActiveAEPension = False
                        If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                            gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                        End If
                        gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                        mblnAutoEnrolEmployee = False
                        lclsEmployeePensionFund.OptIn = 0
                        gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", lclsEmployeePensionFund)
                    End If
                End If
            Next
        End If

        ' With negative pensionable pay, RemoveAEPayPension is called once for every pay pension
        ' row.
        If rdblPensionablePay3 < 0 Then
            For Each lrecPayPensionFund In mcolPayPensionFunds.CollectionObj
                RemoveAEPayPension()
            Next
        End If

        ' On every normal exit the employee record is saved once more, so changes made in memory
        ' above reach the store even where no branch saved them.
        If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
            gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
        End If
        gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

        ' A refund period returns pensionable pay with its sign flipped, so 1500 comes back as
        ' -1500.
        If rblnRefund = True Then
            rdblPensionablePay3 = rdblPensionablePay3 * -1
        End If

        ' True only if the enrolment step above set mblnAutoEnrolEmployee during this call and the
        ' re-enrolment step did not clear it.
        PensionAutoEnrolment = mblnAutoEnrolEmployee

        Exit Function
' The error is raised again with the same number and description. When its source is this
' assembly, the source is replaced with a form-level label first.
ErrFailed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.ReturnAEPension"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
