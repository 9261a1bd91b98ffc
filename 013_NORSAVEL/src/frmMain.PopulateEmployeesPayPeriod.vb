' Builds the in-memory pay record for the current employee in the chosen pay period, so that later
' calculation and display code can work from it. It resets the form-level pay collections and
' loads NI rows, the pay object and the period dates. It undoes an auto-enrolment history row
' recorded against an existing pay, then copies the employee's additions, deductions, AEOs and
' pension funds into pay lines, filtering each by pay date and calculation rules. Holidays,
' pensionable pay and pension deductions follow, and then statutory payments or a full reset for a
' final payment. The interactive screen is refreshed, or bulk runs apply tax-code and statutory
' adjustments. Errors go to one handler that re-raises them.
Imports NORSAVEL.TALMEVIKGeneric
Imports VELRERIX
Imports GalneRen1718
Imports TelreNia1718
Imports DORVAVO
Imports VELRERIX.modPayStatutoryPayments
Imports VELRERIX.RISession

Partial Friend Class frmMain
    Inherits Form

    ''' <summary>
    ''' Returns True once the pay record is fully populated. It returns False when SkipEmployee is
    ''' set after the pay object is loaded, or when an addition cannot be copied. Any runtime error
    ''' is re-raised to the caller rather than returned as False.
    ''' </summary>
    Public Function PopulateEmployeesPayPeriod(ByVal vlngPayPeriod As qgPayPeriodEnum) As Boolean


        '*************************************************************************************'
        ' Description: Fills Pay DB field with employee information from database.
        '              Filter by Selected Employee.
        'Called By: SetPayPeriodControls(), CalculatePayments(), ProceedToNextEmployee().
        'Comments: The pay project will be different depending on the period;
        '          Current, First or Second.
        ' MoDified
        ' 15/06/07 - Logic added for updating paypension based on the retrieved qualifyingnonqualifying scheme from employeepension fund.
        '            Paypension is updated only for the paypension representing qualifying nonqualifying pension and for non manual process.
        ' 18.01.18 - TFS 73470 - Sort order issues fixed.
        '*************************************************************************************'
        Dim mblnOK As Boolean
        Dim mcolEmployeeAdditions As clsEmployeeAdditionDeductions
        Dim mcolEmployeeDeductions As clsEmployeeAdditionDeductions
        Dim mcolEmployeePensionFunds As clsEmployeePensionFunds
        Dim mcolPensionFunds As clsPensionFunds
        Dim mcolAdditionDeductions As clsAdditionDeductions
        Dim mcolPayPensions As clsPayPensionFunds
        Dim mObjPayPension As clsPayPensionFund
        Dim mobjCompany As BRASAVEL.clsCompany
        Dim mObjEmpAddDeduction As clsEmployeeAdditionDeduction
        Dim mObjEmpAEO As clsEmployeeAEO
        Dim mObjEmpPension As clsEmployeePensionFund
        Dim mObjPayAddition As clsPayAdditionDeduction
        Dim mObjPayAEO As clsPayAEO
        Dim mobjPayBLL As BRASAVEL.clsPay
        Dim mObjPayNI As clsPayNI
        Dim mobjPayAdditionDeduction As clsPayAdditionDeduction
        Dim mobjLUPayFreq As BRASAVEL.clsLUPayFrequency
        Dim mobjPayHoliday As New clsPayHoliday
        Dim mdtmStartOfPayYear As Date
        Dim mintPRPForPenPayYear As Integer
        Dim mintCumTaxCode As Integer
        Dim mintCFHolsTakenTotPayHoliday As Integer
        Dim mstrPayFrequency As String
        Dim mobjPayPensionFund As clsPayPensionFund
        Dim mobjPensionFund As BRASAVEL.clsPensionFund
        Dim mblnUpdateSuccess As Boolean
        ' Filled by CopyEmpAdditionToPayAddition when a copy fails, and shown to the user before
        ' the method gives up.
        Dim mstrErrString As String = ""

        mblnUpdateSuccess = True
        mobjPayBLL = New BRASAVEL.clsPay
        mobjCompany = New BRASAVEL.clsCompany
        mobjPensionFund = New BRASAVEL.clsPensionFund
        mobjLUPayFreq = New BRASAVEL.clsLUPayFrequency
        Dim mblnEmployeeHolidaySet As Boolean = False

        ' Every runtime error from here on jumps to the handler at the end, which re-raises it.
        ' The collections may then be left partly filled.
        On Error GoTo PopulateEmployeesPayPeriod_Error

        ' Resets the auto-enrolment cancel state first, so values captured for a previous employee
        ' cannot leak into the undo logic further down.
        ClearAEPensionCancelFields()

        ' Only the current period gets a brand new VELRERIX.clsPay. For the first and next periods
        ' the existing form-level mObjPay is kept and refilled later by PopulatePayObject.
        Select Case vlngPayPeriod

            Case qgPayPeriodEnum.qgPayPeriodCurrent
                mObjPay = New VELRERIX.clsPay
            Case qgPayPeriodEnum.qgPayPeriodFirst
            Case qgPayPeriodEnum.qgPayPeriodnext
        End Select

        '************Now see non-initial data. i.e. PAY_DEDUCTION *************

        ' Instantiate all collections so they are clear and ready to be populated
        If gobjGlobalData.BureauBulkPay = False Then

            If mcolPayNIs Is Nothing Then
                mcolPayNIs = New clsPayNIs
            Else
                mcolPayNIs.Clear()
            End If

            If mcolPayAdditions Is Nothing Then
                mcolPayAdditions = New clsPayAdditionDeductions
            Else
                mcolPayAdditions.Clear()
            End If

            If mcolPayDeductions Is Nothing Then
                mcolPayDeductions = New clsPayAdditionDeductions
            Else
                mcolPayDeductions.Clear()
            End If

            If mcolPayPensionFunds Is Nothing Then
                mcolPayPensionFunds = New clsPayPensionFunds
            Else
                mcolPayPensionFunds.Clear()
            End If

            If mcolPayAEOs Is Nothing Then
                mcolPayAEOs = New clsPayAEOs
            Else
                mcolPayAEOs.Clear()
            End If

            If mdtPayBenefitInKind Is Nothing Then
                mdtPayBenefitInKind = New DORVAVO.Datasets.Standard.dstPayBenefitInKind.tblPayBenefitInKindDataTable
            Else
                mdtPayBenefitInKind.Clear()
            End If

            If mcolPayHolidays Is Nothing Then
                mcolPayHolidays = New clsPayHolidays
            Else
                mcolPayHolidays.Clear()
            End If

            If mcolPaySAPs Is Nothing Then
                mcolPaySAPs = New clsPaySAPs
            Else
                mcolPaySAPs.Clear()
            End If

            If mcolPaySMPs Is Nothing Then
                mcolPaySMPs = New clsPaySMPs
            Else
                mcolPaySMPs.Clear()
            End If

            If mcolPaySPPs Is Nothing Then
                mcolPaySPPs = New clsPaySPPs
            Else
                mcolPaySPPs.Clear()
            End If

            If mcolPayASPPs Is Nothing Then
                mcolPayASPPs = New clsPayASPPs
            Else
                mcolPayASPPs.Clear()
            End If

            If mcolPaySharedPLs Is Nothing Then
                mcolPaySharedPLs = New clsPaySharedPLs
            Else
                mcolPaySharedPLs.Clear()
            End If

            If mcolPaySicks Is Nothing Then
                mcolPaySicks = New clsPaySicks
            Else
                mcolPaySicks.Clear()
            End If

            If mcolPayAbsences Is Nothing Then
                mcolPayAbsences = New clsPayAbsences
            Else
                mcolPayAbsences.Clear()
            End If

            If mcolAutoEnrolHistorys Is Nothing Then
                mcolAutoEnrolHistorys = New clsAutoEnrolHistorys
            Else
                mcolAutoEnrolHistorys.Clear()
            End If

            ' The third argument carries the bulk flag. Bureau bulk pay always passes True,
            ' whatever BulkProcess says.
            If gobjGlobalData.BulkProcess = True Then

                SetPayfrequencyFromPayHistory(vlngPayPeriod, vlngPayPeriod, True)
            Else

                SetPayfrequencyFromPayHistory(vlngPayPeriod, vlngPayPeriod, False)
            End If

        Else
            SetPayfrequencyFromPayHistory(vlngPayPeriod, vlngPayPeriod, True)
        End If

        ' Per-employee values are reset before the pay object is built, so amounts from the
        ' previous employee are not carried over.
        SalaryExchangePension = 0
        BasicPayAdjustment = gobjGlobalData.CurrentCompany.BasicPayAdjustment

        PayStatutoryPayManually = 0

        ' NI rows are rebuilt from scratch here whatever happened above. At least one NI row
        ' always exists afterwards: the first period gets a single blank row, and other periods
        ' fall back to a blank row when the stored pay has none.
        mcolPayNIs = New clsPayNIs
        If vlngPayPeriod <> qgPayPeriodEnum.qgPayPeriodFirst Then

            mblnOK = gobjVELRERIX.TorteTecSelectPayNIs(mObjPay.PKPay, mcolPayNIs)

            If mcolPayNIs.Count = 0 Then
                mcolPayNIs.Add("")
            End If
        Else
            mcolPayNIs.Add("")
        End If

        ' PopulatePayObject must run before the lookups below, because they read PayWM,
        ' FKLUPayFrequency, PKPay and PayDate from mObjPay.
        PopulatePayObject(vlngPayPeriod)

        ' Period start and end dates are computed only when the frequency key resolves to a
        ' description. Otherwise the form-level period dates keep their earlier values.
        If mobjLUPayFreq.GetDescriptionFromPK(mstrPayFrequency, mObjPay.FKLUPayFrequency) Then

            mobjPayBLL.GetStartAndEndOfPayPeriod(gobjGlobalData.CurrentCompany.PKCompany, mObjPay.PayWM, mstrPayFrequency,
                                              mdtmCurrentPeriodStartDate, mdtmCurrentPeriodEndDate)
        End If

        ' The skip check comes after the pay object and NI rows are loaded, so a skipped employee
        ' leaves emptied collections behind.
        If SkipEmployee = True Then
            Return False
        End If
        ' A positive PKPay means this pay already exists in the database, so auto-enrolment
        ' written for it may need undoing.
        If mObjPay.PKPay > 0 Then

            Dim mcolAutoEnrolHistorys As New clsAutoEnrolHistorys

            If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Pay", mObjPay.PKPay, mcolAutoEnrolHistorys, "") Then
                ' Collections are indexed from 1 to Count, so this looks only at the most recently
                ' returned history row. When its AutoEnrolType is 0, the row, the employee's AE
                ' category and active flag are saved first. The restore flag is then set so the
                ' deletion can be reversed if the pay is cancelled.
                If mcolAutoEnrolHistorys(mcolAutoEnrolHistorys.Count).AutoEnrolType = 0 Then

                    mobjAutoEnrolHistoryCancel = mcolAutoEnrolHistorys(mcolAutoEnrolHistorys.Count)
                    mintAECategoryCancel = gobjGlobalData.CurrentEmployee.AECategory
                    mblnActiveAEPensionCancel = gobjGlobalData.CurrentEmployee.ActiveAEPension
                    mblnRestoreDeletedAEPensionAfterCancel = True

                    ' The employee is marked as having no active AE pension only after the history
                    ' row has actually been deleted.
                    If gobjVELRERIX.TorteTecDeleteEntity("AutoEnrolHistory", mcolAutoEnrolHistorys(mcolAutoEnrolHistorys.Count)) Then

                        gobjGlobalData.CurrentEmployee.ActiveAEPension = False

                        ' A record already sent to the portal is switched to SendAndUpdate so the
                        ' change goes out again. Any other status is left as it is.
                        If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                            gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                        End If

                        mblnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

                        ' The loop walks backwards because removing by index shifts later items
                        ' down, and a forward loop would skip the entry after each removal. If
                        ' several AE pension lines exist, the one kept for cancellation is the
                        ' lowest-indexed.
                        For mintCtr As Integer = mcolPayPensionFunds.Count To 1 Step -1
                            If mcolPayPensionFunds(mintCtr).AEPension Then
                                mobjPayPensionCancel = mcolPayPensionFunds(mintCtr)
                                mcolPayPensionFunds.Remove(mintCtr)
                            End If
                        Next
                    End If
                End If
            End If
        End If

        ' Finish dates on the form-level AEO collection are checked against the pay date before
        ' AEO pay lines are reloaded from the database below.
        For Each mObjEmpAEO In mcolEmployeeAEOs.CollectionObj
            Me.CheckAEOFinishDate(mObjEmpAEO, mObjPay.PayDate)
        Next

        ' Additions for this employee
        mcolEmployeeAdditions = New clsEmployeeAdditionDeductions
        mblnOK = gobjVELRERIX.TorteTecSelectEmployeeAdditions(gobjGlobalData.CurrentEmployee.PKEmployee, mcolEmployeeAdditions)

        For Each mObjEmpAddDeduction In mcolEmployeeAdditions.CollectionObj

            ' Each employee addition gets a new blank pay line, which is then filled. If a copy
            ' fails, the warning is shown and the method stops. Lines already added stay in
            ' mcolPayAdditions.
            mObjPayAddition = mcolPayAdditions.Add("")
            If CopyEmpAdditionToPayAddition(mObjPayAddition, mObjEmpAddDeduction, mstrErrString) = False Then

                DisplayWarningMessage(mstrErrString)
                Return False

            End If

        Next

        'Deductions for this employee
        mcolEmployeeDeductions = New clsEmployeeAdditionDeductions
        mblnOK = gobjVELRERIX.TorteTecSelectEmployeeDeductions(gobjGlobalData.CurrentEmployee.PKEmployee, mcolEmployeeDeductions)

        ' Deductions that start after the pay date are dropped before any pay lines are created
        ' from them.
        RemoveDeductionsBeforeStartDate(mcolEmployeeDeductions, mObjPay.PayDate)


        For Each mObjEmpAddDeduction In mcolEmployeeDeductions.CollectionObj
            ' The flag is reset for every deduction, so excluding one deduction never affects the
            ' next.
            mblnUpdateSuccess = True

            'Foreign tax deduction to be populated based on caculation(manual or automatic). the value of the deduction put in to the payment screen for the employees with manual calc
            If gobjGlobalData.CurrentEmployee.CalculationType = modEnums.qgCalculationTypeEnum.qgCalculationTypeManual Or gobjGlobalData.CurrentEmployee.CalculationType = modEnums.qgCalculationTypeEnum.qgCalculationTypeP45Check Then

                mcolAdditionDeductions = New clsAdditionDeductions
                If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", mObjEmpAddDeduction.FKAdditionDeduction, mcolAdditionDeductions) Then
                    If mcolAdditionDeductions(1).Description = "Foreign Tax" Then
                        mblnUpdateSuccess = False
                    End If
                End If
            End If
            If mblnUpdateSuccess Then

                mobjPayAdditionDeduction = mcolPayDeductions.Add("")
                CopyEmpDeductionToPayDeduction(mobjPayAdditionDeduction, mObjEmpAddDeduction)
            End If

        Next

        'Employee AEOs
        Dim mcolEmpAEOs As New clsEmployeeAEOs

        ' AEOs are reloaded from the database into a separate local collection, then filtered
        ' against the pay date by RemoveAEOs before being copied into pay lines.
        mblnOK = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAEO", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, mcolEmpAEOs, "")

        RemoveAEOs(mcolEmpAEOs, mObjPay.PayDate)

        For Each mObjEmpAEO In mcolEmpAEOs.CollectionObj
            mObjPayAEO = mcolPayAEOs.Add("")
            CopyEmpAEOToPayAEO(mObjPayAEO, mObjEmpAEO)
        Next

        ' Pension for this employee
        mcolEmployeePensionFunds = New clsEmployeePensionFunds

        mblnOK = gobjVELRERIX.TorteTecSelectEmployeePensionFunds(gobjGlobalData.CurrentEmployee.PKEmployee, mcolEmployeePensionFunds)

        ' Reset for each employee, so that at most one transferred AE pension is added in the loop
        ' below.
        mblnTransferedAEPensionAdded = False

        ' The PRP definition comes from the company's alignment setting and feeds
        ' GetPayReferencePeriod. mdtmStartOfPayYear is assigned nowhere else, so its value comes
        ' from that call.
        mobjCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(mintPRPForPenPayYear, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)

        mobjPensionFund.GetPayReferencePeriod(mObjPay.PayDate, Nothing, mdtmStartOfPayYear, _
        mObjPay.FKLUPayFrequency, mObjPay.TaxWM, _
        gobjGlobalData.CurrentEmployee.PKEmployee, mintPRPForPenPayYear,
        gobjGlobalData.CurrentCompany.enmPayPeriodPRPType, gobjGlobalData.CurrentCompany.PKCompany)
        For Each mObjEmpPension In mcolEmployeePensionFunds.CollectionObj

            ' AE pensions flagged for the DB transitional period are skipped entirely while the
            ' pay year starts on or before the transitional period end constant.
            If mObjEmpPension.AEPension = True And mObjEmpPension.DBTransitionalPeriod = True _
            And mdtmStartOfPayYear <= GalneRen.Pensions.Constants.AEPhasingDates.dtmDB_TRANSITIONAL_PERIOD_END Then
                Continue For
            End If

            ' A pension is considered only if it is not opted out, and either ends after the start
            ' of the pay year or has an end date earlier than the default column value. For
            ' example, with a pay-year start of Julian 500, an end of 520 is kept and an end of
            ' 480 is not, unless 480 also falls below the default value.
            If (CDate2Julian(mObjEmpPension.PensionEndDate) > CDate2Julian(mdtmStartOfPayYear) _
            Or mObjEmpPension.PensionEndDate < GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE) _
            And mObjEmpPension.OptedOut = False Then

                ' An AE pension is added as a pay line only when the employee's AE pension is
                ' active, or when the company does not let the product assess workers, or when it
                ' is the first qualifying transfer. Non-AE pensions are always added.
                If mObjEmpPension.AEPension = True And gobjGlobalData.CurrentEmployee.ActiveAEPension = True Then

                    mobjPayPensionFund = mcolPayPensionFunds.Add("")
                    CopyEmpPensionFundToPayPensionFund(mobjPayPensionFund, mObjEmpPension)

                    If mObjEmpPension.OptedOut = True Then

                        mcolPayPensions = New clsPayPensionFunds

                        If gobjVELRERIX.TorteTecSelectEntityByFK("PayPensionFund", "Pay", mObjPay.PKPay, mcolPayPensions, "") Then

                            For Each mobjPayPension In mcolPayPensions.CollectionObj
                                If mobjPayPension.AEPension = True Then
                                    If mobjPayPension.MPEE < 0 And vlngPayPeriod = qgPayPeriodEnum.qgPayPeriodCurrent Then
                                        mObjEmpPension.OptedOut = False
                                        mblnOK = gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", mObjEmpPension)
                                    End If
                                End If
                            Next

                        End If
                    End If
                Else
                    ' When the company assesses workers itself, the AE pension is added and the
                    ' employee is marked as in a qualifying scheme before staging. That change is
                    ' saved straight away.
                    If mObjEmpPension.AEPension = True And gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers = False Then

                        mobjPayPensionFund = mcolPayPensionFunds.Add("")
                        CopyEmpPensionFundToPayPensionFund(mobjPayPensionFund, mObjEmpPension)

                        ' Temporary changes to bypass AE unqualified warnings
                        gobjGlobalData.CurrentEmployee.EmpInQualifyingSchemePriorToStaging = True
                        If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                            gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                        End If
                        mblnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                        ' End of temporary amendments
                    Else
                        ' Only the first AE pension that qualifies as a transfer is added, because
                        ' mblnTransferedAEPensionAdded blocks any later ones. The staging flag set
                        ' here is kept in memory and not saved in this branch.
                        If gobjGlobalData.CurrentEmployee.QualTransferToAE = True And mObjEmpPension.AEPension = True _
                        And gobjGlobalData.CurrentEmployee.ActiveAEPension = True _
                        And mblnTransferedAEPensionAdded = False Then
                            mobjPayPensionFund = mcolPayPensionFunds.Add("")
                            CopyEmpPensionFundToPayPensionFund(mobjPayPensionFund, mObjEmpPension)
                            mblnTransferedAEPensionAdded = True
                            gobjGlobalData.CurrentEmployee.EmpInQualifyingSchemePriorToStaging = True
                        Else
                            ' A non-AE pension is always added. If its fund is a qualifying scheme
                            ' and the employee has no active AE pension, the employee is marked
                            ' and saved as in a qualifying scheme before staging.
                            If mObjEmpPension.AEPension = False Then

                                mobjPayPensionFund = mcolPayPensionFunds.Add("")
                                CopyEmpPensionFundToPayPensionFund(mobjPayPensionFund, mObjEmpPension)

                                mcolPensionFunds = New clsPensionFunds


                                If gobjVELRERIX.TorteTecSelectEntity("PensionFund", mobjPayPensionFund.FKPensionFund, mcolPensionFunds) Then
                                    If mcolPensionFunds(1).QualifyingScheme = True And gobjGlobalData.CurrentEmployee.ActiveAEPension = False Then

                                        gobjGlobalData.CurrentEmployee.EmpInQualifyingSchemePriorToStaging = True
                                        If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                            gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                                        End If
                                        mblnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee",
                                        gobjGlobalData.CurrentEmployee)
                                    End If
                                End If
                            End If
                        End If
                    End If

                End If
            Else
                ' An ended or opted-out non-AE pension clears the staging flag, but only when
                ' enrolment was triggered while the qualifying pension ran. The change stays in
                ' memory and is not written back here.
                If mObjEmpPension.AEPension = False And gobjGlobalData.CurrentEmployee.EmpInQualifyingSchemePriorToStaging = True _
                And gobjGlobalData.CurrentEmployee.EJTriggeredDuringQualifyingPension = True Then

                    gobjGlobalData.CurrentEmployee.EmpInQualifyingSchemePriorToStaging = False
                End If
            End If
        Next


        ' On the Enterprise feature set, holidays may come from the calendar. When that succeeds,
        ' ReturnPayHolidayObject is skipped below.
        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Enterprise Then
            mblnEmployeeHolidaySet = SetEmployeeHolidayfromCalendar(vlngPayPeriod)
        End If

        ' In bulk runs the carried-forward holidays are the employee's HolsTaken plus HolidayTaken
        ' summed over all pay holiday lines. For example, HolsTaken 5 with lines of 2 and 1 gives
        ' CFHolsTaken 8. The running total starts at zero.
        If gobjGlobalData.BulkProcess = True Then
            For Each mobjPayHoliday In mcolPayHolidays.CollectionObj
                mintCFHolsTakenTotPayHoliday = mintCFHolsTakenTotPayHoliday + mobjPayHoliday.HolidayTaken
            Next
            mObjPay.CFHolsTaken = gobjGlobalData.CurrentEmployee.HolsTaken + mintCFHolsTakenTotPayHoliday

        End If
        ' At least one pay holiday line must exist, because the pay fields below read from the
        ' first line.
        If mcolPayHolidays.Count = 0 Then
            mcolPayHolidays = New clsPayHolidays
            mobjPayHoliday = mcolPayHolidays.Add("")
        Else
            mobjPayHoliday = mcolPayHolidays(1)
        End If

        If mblnEmployeeHolidaySet = False Then

            ReturnPayHolidayObject(gobjGlobalData.CurrentEmployee.PKEmployee, mobjPayHoliday, vlngPayPeriod)

        End If
        mObjPay.HolAllowance = gobjGlobalData.CurrentEmployee.HolsAllowance
        mObjPay.BFHolsTaken = mobjPayHoliday.BFHolidayTaken
        mObjPay.HolidayHours = mobjPayHoliday.HolidayHours

        ' Pensionable pay is stored first because the pension deduction calculation takes it as an
        ' input, together with the pension lines built above.
        mObjPay.PensionablePay = CalculatePensionablePay()
        mObjPay.PensionDeductions = CalculatePensionDeductions(mObjPay.PensionablePay, mcolPayPensionFunds)

        If gobjGlobalData.BureauBulkPay = True Then

            SetBureauPayments(mObjPay)
        End If


        ' A final payment throws away every line built above, leaving all pay collections empty.
        ' Otherwise statutory payments are added instead.
        If FinalPayment = True Then

            If mcolPayAdditions Is Nothing Then
                mcolPayAdditions = New clsPayAdditionDeductions
            Else
                mcolPayAdditions.Clear()
            End If

            If mcolPayDeductions Is Nothing Then
                mcolPayDeductions = New clsPayAdditionDeductions
            Else
                mcolPayDeductions.Clear()
            End If

            If mcolPayPensionFunds Is Nothing Then
                mcolPayPensionFunds = New clsPayPensionFunds
            Else
                mcolPayPensionFunds.Clear()
            End If

            If mcolPayAEOs Is Nothing Then
                mcolPayAEOs = New clsPayAEOs
            Else
                mcolPayAEOs.Clear()
            End If

            If mdtPayBenefitInKind Is Nothing Then
                mdtPayBenefitInKind = New DORVAVO.Datasets.Standard.dstPayBenefitInKind.tblPayBenefitInKindDataTable
            Else
                mdtPayBenefitInKind.Clear()
            End If

            If mcolPayHolidays Is Nothing Then
                mcolPayHolidays = New clsPayHolidays
            Else
                mcolPayHolidays.Clear()
            End If

            If mcolPaySAPs Is Nothing Then
                mcolPaySAPs = New clsPaySAPs
            Else
                mcolPaySAPs.Clear()
            End If

            If mcolPaySMPs Is Nothing Then
                mcolPaySMPs = New clsPaySMPs
            Else
                mcolPaySMPs.Clear()
            End If

            If mcolPaySPPs Is Nothing Then
                mcolPaySPPs = New clsPaySPPs
            Else
                mcolPaySPPs.Clear()
            End If

            If mcolPayASPPs Is Nothing Then
                mcolPayASPPs = New clsPayASPPs
            Else
                mcolPayASPPs.Clear()
            End If

            If mcolPaySharedPLs Is Nothing Then
                mcolPaySharedPLs = New clsPaySharedPLs
            Else
                mcolPaySharedPLs.Clear()
            End If

            If mcolPaySicks Is Nothing Then
                mcolPaySicks = New clsPaySicks
            Else
                mcolPaySicks.Clear()
            End If

            If mcolPayAbsences Is Nothing Then
                mcolPayAbsences = New clsPayAbsences
            Else
                mcolPayAbsences.Clear()
            End If

            If mcolAutoEnrolHistorys Is Nothing Then
                mcolAutoEnrolHistorys = New clsAutoEnrolHistorys
            Else
                mcolAutoEnrolHistorys.Clear()
            End If

        Else

            '*********Stuff here for set payments*************
            SetStatutoryPayments()
            'set longterm sickness in the current pay if start date and end dates are falling within the pay
            'periods
            If CDate2Julian(gobjGlobalData.CurrentEmployee.LongTermSicknessenddate) > CDate2Julian(#1/1/1901#) Then

                AddLongTermSicknesss(False)

            End If


            ' Calendar absences apply only on the Enterprise feature set, and only when this is
            ' not a final payment.
            If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Enterprise Then

                SetEmployeeAbsencefromCalendar()
            End If
        End If

        ' Interactive runs refresh the screen controls. Bulk runs may adjust the tax code and
        ' always adjust for statutory payments instead.
        If gobjGlobalData.BulkProcess = False Then
            PopulateCalculationControls()
        Else
            If gobjGlobalData.CurrentUser.QPayMode Then


                ' In QPayMode a pending tax code is applied once its effective date is on or
                ' before the pay date. The fixed date is excluded so that it never counts as an
                ' effective date. The employee's basis flag then decides whether the tax basis is
                ' cumulative.
                If gobjGlobalData.CurrentEmployee.NewTaxCodeEffectiveDate <= mObjPay.PayDate And gobjGlobalData.CurrentEmployee.NewTaxCodeEffectiveDate <> #1/1/1800# Then

                    mObjPay.TaxCode = gobjGlobalData.CurrentEmployee.NewTaxCode


                    If gobjGlobalData.CurrentEmployee.NewTaxCodeTaxBasis Then
                        mObjPay.CumulativeTaxBasis = True
                    Else
                        mObjPay.CumulativeTaxBasis = False

                    End If

                End If

            End If
            AdjustForStatPayments()
        End If

        Return True

' The handler renames a source of "NORSAVEL", compared case-insensitively, to this method's name
' so the caller can see where the error arose. It then re-raises with the original number and
' description.
PopulateEmployeesPayPeriod_Error:
        Dim mobjError As ErrObject = Err
        If UCase(mobjError.Source) = "NORSAVEL" Then
            mobjError.Source = "frmMain.PopulateEmployeesPayPeriod"
        End If

        mobjError.Raise(Err.Number, mobjError.Source, Err.Description)
        mobjError = Nothing
        Exit Function

    End Function
End Class
