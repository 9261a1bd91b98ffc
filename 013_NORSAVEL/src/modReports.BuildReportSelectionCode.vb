' Maps the report held in gObjReportValues.ReportId to a comma-separated string of two- or
' three-digit selection codes, and returns that string. A single Select Case picks a base list for
' each report. Many branches then append more codes, based on flags from gObjReportValues
' (GlobalReport, DisablePayFreq, MultiCompany, SSRS, PrintFromCalculation, SageJournal,
' QuarterlyTaxReportFirst) and from gobjGlobalData (Bureau, Specialist, configuration, company and
' user settings). The function takes no parameters, so both global objects must be populated
' before it is called. One branch also reads the selected node of the main form's company tree
' view. An unmatched id shows a message and yields an empty string, and any runtime error is
' re-raised to the caller under this function's name.
Option Explicit On

Imports NORSAVEL.qgReports

Partial Module modReports

#Region "ReportsBrowser"
    ''' <summary>
    ''' Codes are joined with commas and no spaces, with no leading or trailing comma. Nothing is
    ''' appended after the Select Case, so the returned string is exactly what the matching branch
    ''' built. A branch with no statements returns the empty initial value.
    ''' </summary>
    Public Function BuildReportSelectionCode() As String

        ' Used only by the error handler, to label the re-raised error's Source as
        ' modReports.BuildReportSelectionCode.
        Const ksCurrentFunction = "BuildReportSelectionCode"

        ' Starts as an empty string rather than Nothing. Branches with no body, such as the
        ' leavers validation, wages list and attachment of earning reports and id 218, therefore
        ' return an empty string.
        Dim sReportCodes As String = ""
        Dim tvwNode As New System.Windows.Forms.TreeView

        ' Any runtime error in the branches jumps to the handler at the end of the function. One
        ' example is a missing form or control in the tree-view lookup.
        On Error GoTo BuildReportSelectionCode_Err

        ' The Cases are tested in order and only the first match runs. Visual Basic does not fall
        ' through, so an empty Case simply ends the Select with the codes unchanged. Cases use
        ' both named constants and bare numbers (13 to 16, 173, 174, 188, 218).
        Select Case gObjReportValues.ReportId
            ' These first branches assign a fixed list and read no flags, so their result never
            ' changes with settings or user type.
            Case reportActivityByUser
                sReportCodes = "02"
            Case reportCheckRegister
                sReportCodes = "02"
            Case reportPendingChecks
                sReportCodes = "02"
            Case reportUserCheckList
                sReportCodes = "02"
            Case reportSupervisorCheckList
                sReportCodes = "02,35"
            Case reportUsersOnline
                sReportCodes = "02"
            Case reportSoftwareModuleViewLog
                sReportCodes = "02,01,03,06,05,09,18,35"
            Case reportSoftwareModuleViewTab
                sReportCodes = "02,03,06,05,09,18"
            ' Week-one payrun: base codes, then 03,05 unless pay frequency is disabled, then
            ' either the global codes or 01. Example: DisablePayFreq False, GlobalReport True and
            ' Bureau True give 02,18,34,35,39,156,03,05,50,70. With GlobalReport False the tail is
            ' ,03,05,01 whatever Bureau is.
            Case reportTaxYearWeekOnePayrun
                sReportCodes = "02,18,34,35,39,156"
                If gObjReportValues.DisablePayFreq = False Then
                    sReportCodes = sReportCodes + ",03,05"
                End If
                ' Global and non-global are exclusive here. 50 (and 70 for bureau or specialist
                ' users) is added only for a global report, and 01 only otherwise, so this block
                ' never yields both 50 and 01.
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50"
                    ' Or evaluates both operands, and either flag being true is enough to add 70.
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
            ' Same shape as the week-one branch, but the base has no 34 and the pay-frequency pair
            ' is 36,05 instead of 03,05. Example: DisablePayFreq True with GlobalReport False
            ' gives 02,18,35,39,156,01.
            Case reportTaxYearCumulativePayrun
                sReportCodes = "02,18,35,39,156"
                If gObjReportValues.DisablePayFreq = False Then
                    sReportCodes = sReportCodes + ",36,05"
                End If
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
            ' Builds exactly the same list as the week-one payrun branch under the same flags.
            Case reportTaxYearWeekOneEnd
                sReportCodes = "02,18,34,35,39,156"
                If gObjReportValues.DisablePayFreq = False Then
                    sReportCodes = sReportCodes + ",03,05"
                End If
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
            ' Bare numeric ids are matched directly against ReportId. For 13 the tail depends on
            ' PrintFromCalculation: false adds 06,09,18 and true adds 37. Example: true gives
            ' 02,01,03,04,14,35,37.
            Case 13
                sReportCodes = "02,01,03,04,14,35"
                If gObjReportValues.PrintFromCalculation = False Then
                    sReportCodes = sReportCodes + ",06,09,18"
                Else
                    sReportCodes = sReportCodes + ",37"
                End If
            Case 14
                sReportCodes = "02,39,33"
            ' Case 15 builds its tail in three steps, and their order fixes the code order. First
            ' come the global or non-global codes. Then a date code: 67 when the configuration's
            ' UseSystemDate is true, 04 otherwise. Last, 72 for a bureau or specialist user on a
            ' non-global report. Example: GlobalReport False, UseSystemDate False and Bureau True
            ' end in ...,150,01,04,72.
            Case 15
                sReportCodes = "02,03,10,18,19,09,05,06,35,150"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51,153"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70,129"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gobjGlobalData.CurrentConfiguration.UseSystemDate = True Then
                    sReportCodes = sReportCodes + ",67"
                Else
                    sReportCodes = sReportCodes + ",04"
                End If
                ' The nested test keeps 70 and 72 apart in this branch: 70 needs a global report
                ' and 72 a non-global one.
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    If gObjReportValues.GlobalReport = False Then
                        sReportCodes = sReportCodes + ",72"
                    End If
                End If
            Case 16
                sReportCodes = "02,01,03,04,06,18,09,19,35"
            ' The three payrun-summary variants share one identical list. Year-end processing and
            ' payrun analysis use the same list without 09.
            Case reportPayrunSummary
                sReportCodes = "02,03,04,06,09,18,38,20"
            Case reportPayrunSummaryAccruedHours
                sReportCodes = "02,03,04,06,09,18,38,20"
            Case reportPayrunSummaryAggregated
                sReportCodes = "02,03,04,06,09,18,38,20"
            Case reportYearEndProcessing
                sReportCodes = "02,03,04,06,18,38,20"
            Case reportPayrunAnalysis
                sReportCodes = "02,03,04,06,18,38,20"
            ' Payrun analysis plus 12. The two tax-period-end branches further down reuse this
            ' exact list.
            Case reportPayrunAnalysisSpecialTriggerRates
                sReportCodes = "02,03,04,06,12,18,38,20"
            ' BACS payments: 41 or 20 depends on the current company's BacsReportIncOpenedEmp
            ' setting. Then 50 is added for a global report, then 67 or 04 from UseSystemDate.
            ' Example: setting false, non-global and system date off give
            ' 02,03,06,05,18,38,40,15,20,04.
            Case reportTaxYearBACSPayments
                sReportCodes = "02,03,06,05,18,38,40,15"
                If gobjGlobalData.CurrentCompany.BacsReportIncOpenedEmp = True Then
                    sReportCodes = sReportCodes + ",41"
                Else
                    sReportCodes = sReportCodes + ",20"
                End If

                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50"
                End If

                If gobjGlobalData.CurrentConfiguration.UseSystemDate = True Then
                    sReportCodes = sReportCodes + ",67"
                Else
                    sReportCodes = sReportCodes + ",04"
                End If
            ' Payment schedule, gateway figures and CIS contract schedule all reuse the payrun
            ' summary list unchanged.
            Case reportTaxYearPaymentSchedule
                sReportCodes = "02,03,04,06,09,18,38,20"
            Case reportTaxYearGatewayFiguresStandard
                'Similar to TaxMonthPaymentSchedule but includes "Taxable Pay"
                sReportCodes = "02,03,04,06,09,18,38,20"
            Case reportCISContractASPaymentSchedule
                sReportCodes = "02,03,04,06,09,18,38,20"

            ' Unlike most branches, UseSystemDate is checked before the global flag, so 67 or 04
            ' comes before any 50.
            Case reportTaxMonthPaymentSchedule
                sReportCodes = "02,03,06,09,05,33,35,15,88"
                If gobjGlobalData.CurrentConfiguration.UseSystemDate = True Then
                    sReportCodes = sReportCodes + ",67"
                Else
                    sReportCodes = sReportCodes + ",04"
                End If
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50"
                End If
            ' 01 is appended only when the global EmpAddDedAnalysis flag is set. No other code
            ' replaces it when the flag is off.
            Case reportPlantSection
                sReportCodes = "02,03,04,06,08,05,18,35,38,41"
                If gobjGlobalData.EmpAddDedAnalysis Then
                    sReportCodes = sReportCodes + ",01"
                End If
            Case reportGeneralLedger
                ' The base list itself is chosen by SageJournal, so the two results share only 02,
                ' 35 and 38.
                If gObjReportValues.SageJournal = True Then
                    sReportCodes = "02,35,38,154"
                Else
                    sReportCodes = "02,03,04,05,06,09,33,35,38,20"
                End If
            ' The global tail here is 50,56,06 rather than 50 alone. 99 is added after it when
            ' SSRS is set, so 99 is last whenever present.
            Case reportChangeToPayhead
                sReportCodes = "02,03,05,19,09,35,102,18"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,56,06"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gObjReportValues.SSRS Then
                    sReportCodes = sReportCodes & ",99"
                End If
            Case reportCISContract
                sReportCodes = "02,09,35,05,89"
            ' The global tail is 50,55 rather than 50 or 50,51,153. Non-global reports get 01
            ' instead.
            Case reportCISSubcontractorMonthly
                sReportCodes = "02,19,59,05,03,136,41,146,18"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,55"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
            ' The base does not start with 02. Bureau or specialist users get 70,138 and others
            ' get 138, and 139 is always appended, giving 70,138,139 or 138,139.
            Case reportLayoffCalculation
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = "70,138"
                Else
                    sReportCodes = "138"
                End If
                sReportCodes += ",139"
            ' Follows the same global, 01 and non-global 72 pattern as case 15 but has no date
            ' step, and 07 is in the base.
            Case reportGeneralLedgerSummary
                sReportCodes = "02,03,04,06,07,10,18,19,09,05,35,150"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51,153"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70,129"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    If gObjReportValues.GlobalReport = False Then
                        sReportCodes = sReportCodes + ",72"
                    End If
                End If
            Case reportTaxPeriodEndFinanceReportRTI
                sReportCodes = "02,03,04,06,12,18,38,20"
            Case reportTaxPeriodEndStatutoryPaymentSummary
                sReportCodes = "02,03,04,06,12,18,38,20"
            ' This branch and the Standard variant below build identical lists under identical
            ' flags.
            Case reportPeriodEndFinanceReports
                sReportCodes = "02,03,04,06,10,18,19,09,05,35,150"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51,153"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70,129"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    If gObjReportValues.GlobalReport = False Then
                        sReportCodes = sReportCodes + ",72"
                    End If
                End If


            Case reportPeriodEndFinanceReportsStandard
                sReportCodes = "02,03,04,06,10,18,19,09,05,35,150"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51,153"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70,129"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    If gObjReportValues.GlobalReport = False Then
                        sReportCodes = sReportCodes + ",72"
                    End If
                End If
            Case reportCurrentYearEmpList
                sReportCodes = "02"
            ' The leavers list starts with 14 and contains no 02.
            Case reportLeavers
                sReportCodes = "14,19,35"
            ' An empty branch still counts as a match, so no message is shown and an empty string
            ' is returned.
            Case reportLeaversvalidationReport
            Case reportP9PrintRun
                sReportCodes = "02,03,06,18,05,09"
            Case reportDirectorLoanAnnualSchedule
                sReportCodes = "02,03,04,06,18,38,20"
            Case reportP45Input
                sReportCodes = "02,01,06,20"
            Case reportP45Claim
                sReportCodes = "02,01,06"
            Case reportP46PaySlip
                ' Explicitly empty; the result is the same as for an empty branch.
                sReportCodes = ""
            Case reportP60s
                sReportCodes = "02,03,04,06,09,15,33,35"
            Case reportP60CheckList
                sReportCodes = "65"
            Case reportHoursWorked
                sReportCodes = "02,03,06,09,05,18"
            Case reportWagesList
            Case reportAttachmentOfEarning
            Case reportHMRCPayment
                sReportCodes = "02,01,03,04,10,06,19,19,37"
            Case reportRemittance
                sReportCodes = "02,01,06,38,41"
            Case reportCashPayments
                sReportCodes = "02,01,06"
            Case reportPensionAdjustment
            Case reportCISMonthlyRec  'TALMEVIK-207
                sReportCodes = "02,22,60,15"
            Case reportCISSub  'TALMEVIK-207
            Case reportDefault
                sReportCodes = "23,99"
            Case reportPayCodeCalculation
                sReportCodes = "02,25,81"
            Case reportHoliday 'TALMEVIK-1273
                sReportCodes = "02,01,03,04,05,06,18,35,38,15"
            Case reportBonus 'TALMEVIK-1273
                sReportCodes = "02,01,03,04,05,06,33,31,35,38"
            Case reportPrintOutstandingBacsTransactions
                sReportCodes = "02,03,04,06,18,09,31,35,38,41,15"  'TAC-4728
                ' Only 50 is added for a global report. There is no 01 alternative and no bureau
                ' code.
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50"
                End If
            Case reportPrintIndividuals
                sReportCodes = "02,03,04,06,18,09,31,35,38,41"
            Case reportPrintReversedBacsTransactions
                sReportCodes = "02,03,04,33,09"
            Case reportPensionFile
                sReportCodes = "02,03,04,06,05,18,38,20"
            Case reportUnionFile
                sReportCodes = "02,03,04,06,05,18,38,20"
            ' For a global report, bureau or specialist users also get 70,149. Non-global reports
            ' get nothing extra, not even 01.
            Case reportPayrollActivity
                sReportCodes = "02,03,06,05,09,18,35,15"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70,149"
                    End If
                End If
            Case reportPendingBacsTransactions
                sReportCodes = "02,03,06,05,38,20,04,40,33"
            Case reportAttachmentOfEarningsSummary
                sReportCodes = "02,03,06,09,05,18,35,15,102"
            Case reportAttachmentOfEarningsRates
                sReportCodes = "02,03,06,18,57,35,41,01"
            Case reportFileSimDIPRates 'TAC-1820
                sReportCodes = "02,03,06,18,05"
            Case reportFileSimDIPPayCodes 'TAC-1820
                sReportCodes = "02,03,06,18,05,04"
            Case reportChangeToPayStructureFields 'TAC-1820
                sReportCodes = "02,03,06,18,05,04,49,41,75"
            Case reportChangeToPayStructureRates 'TAC-1820
                sReportCodes = "02,01,03,06,05,18,35"
            Case reportGlobalReportProcessingDates
                sReportCodes = "02,01,03,04,06,18,09,19,35"
            ' GlobalReport chooses the whole list: 50,05 (plus 70 for bureau or specialist users)
            ' when global, otherwise 02,05.
            Case reportGlobalBACSSummary
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = "50,05"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70"
                    End If
                Else
                    sReportCodes = "02,05"
                End If
            Case reportPayrollDataChanges
                sReportCodes = "02,01,03,04,18,41"
            Case reportPayrollDataChangesExceptions
                sReportCodes = "02,35,41,15"
            Case reportPayrollDataChangesExceptionsSource
                sReportCodes = "02,35,41,142,09"
            ' Global adds 50,93,155 and possibly 70, and non-global adds 01. After that, 151 is
            ' appended last whenever QuarterlyTaxReportFirst is true, in either case.
            Case reportQuarterlyTax
                sReportCodes = "02,18,35,38,95,97,150"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,93,155"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gObjReportValues.QuarterlyTaxReportFirst = True Then
                    sReportCodes = sReportCodes & ",151"
                End If
            ' Same base and flag logic as the period-end finance report branches.
            Case reportNotProcessedForSubs   'TALMEVIK-208
                sReportCodes = "02,03,04,06,10,18,19,09,05,35,150"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51,153"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70,129"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    If gObjReportValues.GlobalReport = False Then
                        sReportCodes = sReportCodes + ",72"
                    End If
                End If
            Case reportHoursWorkedSummary     'TAC-3513
                sReportCodes = "02,01,03,04,18,41"
            Case reportAtypicalEmployeeWorkPattern  'TAC-3735
                sReportCodes = "02,01,03,04,18,09,41"
            Case reportPayrollDetailList       'TAC-5223
                sReportCodes = "02,01,03,04,05,06,33,35,38,15,09"
            Case reportPensionsSummary    'TAC-4253
                sReportCodes = "02,03,04,05,06,09,33,35,38"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50"
                End If
            Case reportSubcontractorOverview
                sReportCodes = "02,03,04,05,06,18,35,01,41,102"
            Case reportEnhancedAudit
                'Will be redirected to Enhanced Audi Link
                sReportCodes = "02"
            Case reportEnhancedAuditV1
                sReportCodes = "02,06,09,35"
            Case reportChangeToPayHeadDetail
                sReportCodes = "02,01,03,05,19,09,35,06,102,18"
                ' Here 99 from SSRS comes before 50, the reverse of the change-to-payhead branch.
                If gObjReportValues.SSRS Then
                    sReportCodes = sReportCodes & ",99"
                End If
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50"
                End If
            ' Reenrolment and staged retirement dates build the same list as the general ledger
            ' summary under the same flags.
            Case reportReenrolment
                sReportCodes = "02,03,04,06,07,10,18,19,09,05,35,150"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51,153"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70,129"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    If gObjReportValues.GlobalReport = False Then
                        sReportCodes = sReportCodes + ",72"
                    End If
                End If
            Case reportStagedRetirementDates
                sReportCodes = "02,03,04,06,07,10,18,19,09,05,35,150"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51,153"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70,129"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    If gObjReportValues.GlobalReport = False Then
                        sReportCodes = sReportCodes + ",72"
                    End If
                End If
            Case reportAeLetter
                sReportCodes = "02,03,06,18,05,04"
            Case reportCurrentYearHoliday
                sReportCodes = "02,35,41"
            Case reportTaxMonthPayItemChanges
                sReportCodes = "02,03,06,05,09,18,35,15,87"
            Case reportBACSSummary 'TAC-2819
                sReportCodes = "02,03,06,09,05,15,102"
            Case reportAuditTrailAccountsSummary
                sReportCodes = "02,39,33,03,06,05,01,35"
            Case reportFileSimDIP
                sReportCodes = "02,03,05,35,68"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes += ",50"
                End If
            Case reportAuditTrailDefinitions
                sReportCodes = "02,03,05,35,18,01"
            Case reportHolidayPayCalculations
                sReportCodes = "02,35,41,09"
            Case reportPayCodeBreakDown
                sReportCodes = "02,35,41,09"
            Case reportUnpaidLeaveSchedule
                sReportCodes = "02,35,41"
            Case reportSSPRecordedForPeriod
                'TAC-6234
                sReportCodes = "02,35,41,141,09"
            Case reportCISMonthlyPeriodSubcontractors
                sReportCodes = "02,35,03,04"
            Case reportPayrollMonthList
                sReportCodes = "71"
            ' Case Is = value matches the same way as Case value.
            Case Is = reportTaxMonthCompare 'TAC-6275
                sReportCodes = "02,03,04,06,10,18,19,09,05,35,150"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51,153"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70,129"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    If gObjReportValues.GlobalReport = False Then
                        sReportCodes = sReportCodes + ",72"
                    End If
                End If
            Case reportPayrollErrorSummary
                sReportCodes = "50,73"
            ' Fixed 50,71,132 plus 70 for bureau or specialist users; GlobalReport is not read.
            Case Is = reportResidentialAddressGeocoding
                sReportCodes = "50,71,132"
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = sReportCodes & ",70"
                End If
            Case Is = reportScheduledReportBuilderReport
                sReportCodes = "02"
            Case reportWarningList
                sReportCodes = "50,71"
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = sReportCodes & ",70"
                End If
            Case reportHMRCIssueMonthEnd
                sReportCodes = "02"
            ' This list starts without 02 and gains it, together with 01, only for a non-global
            ' report. A global report's list has no 02.
            Case reportCompareGrossToNet
                sReportCodes = "03,04,06,10,18,19,05,35,150"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51,153"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70,129"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01,02"
                End If
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    If gObjReportValues.GlobalReport = False Then
                        sReportCodes = sReportCodes + ",72"
                    End If
                End If
            ' The base is chosen by MultiCompany rather than GlobalReport. 70 is then added for
            ' bureau or specialist users in either case. Example: single company with Bureau gives
            ' 01,82,70.
            Case reportCheckReporting
                If gObjReportValues.MultiCompany Then
                    sReportCodes = "50,71,82"
                Else
                    sReportCodes = "01,82"
                End If
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = sReportCodes & ",70"
                End If
            Case reportP35FileReporting
                If gObjReportValues.MultiCompany Then
                    sReportCodes = "50,71,83"
                Else
                    sReportCodes = "01,83"
                End If

                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = sReportCodes & ",70"
                End If
            ' Unlike the check and P35 branches, 70 is added only on the multi-company path, so a
            ' single-company result is always 01,84.
            Case Is = reportP48FileReporting
                If gObjReportValues.MultiCompany Then
                    sReportCodes = "50,71,84"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes & ",70"

                    End If
                Else
                    sReportCodes = "01,84"
                End If
            Case reportAnnualOrAdHocChange
                sReportCodes = "71"
            Case reportAnnualOrAdHocChangeChooseCo
                ' Reads the company tree view on the open main form to choose the list. frmMain,
                ' fraTreeView and tvwCompany must exist and a node must be selected. Otherwise the
                ' resulting error goes to the handler and is re-raised.
                Dim tvwCompany As Windows.Forms.TreeView
                Dim fOpenForms As Windows.Forms.FormCollection
                Dim sTag As String

                fOpenForms = Windows.Forms.Application.OpenForms
                tvwCompany = fOpenForms("frmMain").Controls("fraTreeView").Controls("tvwCompany")
                sTag = tvwCompany.SelectedNode.Name
                ' Substring(0, 3) needs a node name of at least three characters. A name starting
                ' with Emp gives 01,85. Any other name gives 50,71,85, plus 70 for bureau or
                ' specialist users.
                If sTag.Substring(0, 3) = "Emp" Then
                    sReportCodes = "01,85"
                Else
                    sReportCodes = "50,71,85"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70"
                    End If
                End If
            Case reportFPICompareFPS
                sReportCodes = "02,03,04,06,10,18,19,05,35,150"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51,153"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70,129"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                ' Only Bureau is tested for 72 here. A Specialist-only user on a non-global report
                ' therefore gets no 72, unlike the similar branches that test both flags.
                If gobjGlobalData.Bureau = True Then
                    If gObjReportValues.GlobalReport = False Then
                        sReportCodes = sReportCodes + ",72"
                    End If
                End If
            Case Is = reportAuditTrailDefinitionsCheck
                sReportCodes = "22,60,15"
            Case Is = reportPayrollMonthListGlobal
                sReportCodes = "02,01,03,05,19,09,35,06,102,18"
                ' A global report adds 50 and 70 together without checking Bureau or Specialist.
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,70"
                End If
            Case Is = reportNotPaidForSubs
                sReportCodes = "02,03,04,06,10,18,19,09,05,35,150"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51,153"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70,129"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    If gObjReportValues.GlobalReport = False Then
                        sReportCodes = sReportCodes + ",72"
                    End If
                End If
            ' These employee-list ids all return 02 alone.
            Case Is = reportDefaultEmployeeList
                sReportCodes = "02"
            Case Is = reportHoursWorkedEmployeeList
                sReportCodes = "02"
            Case reportHoursWorkedEmpListAdHoc 'TAC-5224
            Case reportDefaultMonthList 'TAC-5163
            Case Is = reportPayCodeColours
                sReportCodes = "02,76,111"
            Case Is = reportLoadPayElements
                sReportCodes = "02,01,76,98"
            ' Fixed 50,100; only the user type adds 70.
            Case Is = reportRuleSequence
                sReportCodes = "50,100"
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = sReportCodes + ",70"
                End If
            Case Is = reportCommencementCeases
                sReportCodes = "02"
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = sReportCodes + ",70"
                End If
            Case Is = reportAuditTrailDefinitionsSSRS
                sReportCodes = "02,03,05,35,06,04,41"
            Case Is = reportHolidayPlanner
                sReportCodes = "02,76"
            Case Is = reportLoadPayElementsSSRS
                sReportCodes = "101,76,41,35,02,98,04,18,111"
            Case RptGVEnterprisePayHead
                sReportCodes = "02,03,10,18,19,09,05,06,35,01,150"
                ' 04,153 is added only when the current user's QPayMode is true; GlobalReport is
                ' not consulted.
                If gobjGlobalData.CurrentUser.QPayMode = True Then
                    sReportCodes = sReportCodes + ",04,153"
                End If
            Case reportGeneralLedgerSummaryDept
                sReportCodes = "02,03,04,06,07,10,18,19,09,05,35,103,150"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51,153"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                ' Here 72 is added for bureau or specialist users whatever GlobalReport is, so a
                ' global bureau report carries both 70 and 72. The warning list, gateway
                ' submission, processing-dates SSRS and union agent branches behave the same way.
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = sReportCodes + ",72"
                End If
            Case reportChangedBacsTransactions
                sReportCodes = "02,03,06,09,05,18,35,15,98"
            Case reportBacsSummaryandTransDetail
                sReportCodes = "02,03,06,09,05,15,98,18"
            Case reportPayrunSummaryNew
                sReportCodes = "02,03,04,05,06,18,35,01,41,98"
            Case reportWarningListSSRS
                sReportCodes = "02,03,04,06,07,10,18,19,09,05,35,150"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51,153"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = sReportCodes + ",72"
                End If
            ' This branch and the three letter branches below add 70 for bureau or specialist
            ' users without reading GlobalReport.
            Case reportRiskWarningListSSRS
                sReportCodes = "105,50"
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = sReportCodes + ",70"
                End If
            Case instructionsLetter
                sReportCodes = "106,109,110,50,03"
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = sReportCodes + ",70"
                End If
            Case reportmonthlyLetter
                sReportCodes = "107,50"
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = sReportCodes + ",70"
                End If
            Case reportaTRAnnualLetter
                sReportCodes = "04,108,50,04,03"
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = sReportCodes + ",70"
                End If
            Case reportiNTiSS
                sReportCodes = "01"
            Case reportWarningSummarySSRS
                sReportCodes = "50"
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = sReportCodes + ",70"
                End If
            Case reportBaseRateSSRS
                sReportCodes = "02"
            Case reportSubmitViaGateway
                sReportCodes = "02,03,04,06,07,10,18,19,09,05,35,150"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51,153"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = sReportCodes + ",72"
                End If
            Case reportP35FileReportingSSRS
                sReportCodes = "02,03,06,05,09,18,35,68"
            Case reportP48InformationReportingSSRS
                sReportCodes = "02,03,06,05,09,18,35,112"
            ' These SSRS lists are fixed and none starts with 02.
            Case reportNICtoSSRS
                sReportCodes = "123,128"
            Case reportCurrentYearPayCodeHolidaySSRS
                sReportCodes = "124,127"
            Case reportHolidayLiabilitySSRS
                sReportCodes = "124,113,125"
            Case reportExpensePayCodeAccrualsSSRS
                sReportCodes = "124,114,125"
            Case reportExpenseChecksSSRS
                sReportCodes = "124,115,125"
            Case reportExpensePrepaymentsSSRS
                sReportCodes = "124,116,125"
            Case reportCurrentYearNICtoSSRS
                sReportCodes = "123,126"
            ' Same base as the period-end branches, but the bureau tail is 70 without 129, and 72
            ' does not depend on GlobalReport.
            Case reportGlobalReportProcessingDatesSSRS
                sReportCodes = "02,03,04,06,10,18,19,09,05,35,150"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51,153"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = sReportCodes + ",72"
                End If
            Case reportPeriodEndProcessingSSRS
                ' A fixed list that includes 50 and 70 without reading any flag.
                sReportCodes = "02,03,05,04,50,70,130,150"
            Case reportPayrollMonthListST
                sReportCodes = "02,01,03,05,19,09,35,06,102,18,41"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50"
                Else
                    sReportCodes = sReportCodes + ",02"
                End If
            ' Builds the same list as the global payroll month list branch.
            Case Is = reportPayrollMonthListGlobalST
                sReportCodes = "02,01,03,05,19,09,35,06,102,18"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,70"
                End If
            ' The same flag-driven tail as the CIS subcontractor monthly branch, on a base that
            ' lacks 136 and 18.
            Case reportPayCodeColoursST
                sReportCodes = "02,19,59,05,03,41,146"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,55"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
            ' As in the P48 branch, 70 is added only on the multi-company path, so a single
            ' company always gets 01,131.
            Case reportGBPAY2DD
                If gObjReportValues.MultiCompany Then
                    sReportCodes = "50,71,131"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes & ",70"
                    End If
                Else
                    sReportCodes = "01,131"
                End If
            Case reportSSPRecovery
                sReportCodes = "01"
            Case reportPayrollDataAnalytics
                sReportCodes = "133,50"
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = sReportCodes & ",70"
                End If
            ' The base has no 150 and the global tail is 50,51 without 153. 72 again ignores
            ' GlobalReport.
            Case reportFile568UnionAgentFile             'TAC-3440
                sReportCodes = "02,03,04,06,10,18,19,09,05,35"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = sReportCodes + ",72"
                End If
            Case reportGatewayEmployerEligibilityCheckerStagedRetirementDate
                sReportCodes = "50,134"
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = sReportCodes & ",70"
                End If
            ' 70 is never added here, whatever the user type.
            Case reportGatewayEmployerEligibilityCheckerPensionContribution
                If gObjReportValues.MultiCompany Then
                    sReportCodes = "50,71,135"
                Else
                    sReportCodes = "01,135"
                End If
            Case reportEmployeeSummarySSRS
                ' The base has no 02. MultiCompany chooses 50 or 02, then 70 is added for bureau
                ' or specialist users.
                sReportCodes = "95,97,137"
                If gObjReportValues.MultiCompany Then
                    sReportCodes = sReportCodes & ",50"
                Else
                    sReportCodes = sReportCodes & ",02"
                End If
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    sReportCodes = sReportCodes & ",70"
                End If
            Case reportPayrunAnalysisSummarySSRS
                sReportCodes = "02,03,04,06,10,18,19,09,05,35,150"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51,153"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70,129"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    If gObjReportValues.GlobalReport = False Then
                        sReportCodes = sReportCodes + ",72"
                    End If
                End If
            ' 99 depends on SSRS and comes before any 50. The base matches the global payroll
            ' month list.
            Case reportDefaultMonthListGlobalSSRS
                sReportCodes = "02,01,03,05,19,09,35,06,102,18"
                If gObjReportValues.SSRS Then
                    sReportCodes = sReportCodes & ",99"
                End If
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50"
                End If
            ' Bare id 173 returns a fixed three-code list.
            Case 173
                sReportCodes = "22,147,148"
            ' Bare id 174 builds exactly the change-to-payhead list under the same flags.
            Case 174
                sReportCodes = "02,03,05,19,09,35,102,18"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,56,06"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gObjReportValues.SSRS Then
                    sReportCodes = sReportCodes & ",99"
                End If
            ' The three historical-analysis branches are identical. Their base ends in 99 whatever
            ' the SSRS flag is, and the global tail is 50,51 without 153.
            Case reportHistoricalAnalysis
                sReportCodes = "02,03,04,06,07,10,18,19,09,05,35,99"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70,129"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    If gObjReportValues.GlobalReport = False Then
                        sReportCodes = sReportCodes + ",72"
                    End If
                End If
            Case reportHistoricalAnalysisWorker
                sReportCodes = "02,03,04,06,07,10,18,19,09,05,35,99"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70,129"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    If gObjReportValues.GlobalReport = False Then
                        sReportCodes = sReportCodes + ",72"
                    End If
                End If
            Case reportHistoricalAnalysisPayments
                sReportCodes = "02,03,04,06,07,10,18,19,09,05,35,99"
                If gObjReportValues.GlobalReport = True Then
                    sReportCodes = sReportCodes + ",50,51"
                    If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                        sReportCodes = sReportCodes + ",70,129"
                    End If
                Else
                    sReportCodes = sReportCodes + ",01"
                End If
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    If gObjReportValues.GlobalReport = False Then
                        sReportCodes = sReportCodes + ",72"
                    End If
                End If
            ' Matching 218 here keeps it out of Case Else, so no message box appears.
            Case 218
                'Do this to leave sReportCodes as blank
                'It should only be used when using the blank template (REPCHKAA)
            Case 188
                ' Bare id 188 returns a fixed list.
                sReportCodes = "02,35,78"
            ' Any unmatched id shows an exclamation message box titled with the application title.
            ' Execution then continues and returns the empty string, the same value a report with
            ' no codes returns.
            Case Else
                MsgBox("Report does not exist.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
        End Select

        ' The normal exit. Returning here keeps execution from running into the error label below.
        Return sReportCodes

' Reached only through the On Error GoTo jump.
BuildReportSelectionCode_Err:
        With Err()
            ' Only a Source equal to this assembly's name is replaced. Any other Source is passed
            ' through unchanged.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports." & ksCurrentFunction
            End If
            ' Raise re-throws with the original number and description, so the caller's own
            ' handler sees the error. After an error this function returns no value.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
#End Region

End Module
