' Classifies reports and subreports for the report-building code in modReports. One function
' matches a subreport query name against fixed name lists. The others read the report id held on
' the shared gObjReportValues object and test it against small fixed id sets. They only read that
' shared value and change no state, so they can be called in any order, but gObjReportValues must
' be set before any id-based check runs. All of them share one error pattern: an error raised
' inside has its source relabelled with the module and function name when it came from this
' assembly, and is then raised again to the caller.
Imports BRASAVEL
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports QuataFen

Partial Module modReports

    ''' <summary>
    ''' Returns True only when the subreport query name exactly equals one of the names in the Case
    ''' clauses. Any other name falls through the Select and keeps the default False. The Case
    ''' groups are split by report family but all set the same result, so adding a name to any group
    ''' has the same effect. For example, "qryReportP60NIUnion1" matches the P14/P60 group and
    ''' returns True, while "qryReportCompanyTotals" matches no clause and returns False.
    ''' </summary>
    Private Function RequiresWhereClause(ByVal vstrSubReportName As String) As Boolean

        ' Any runtime error jumps to Err_Handler below; the normal path leaves through the Return
        ' first, so the handler code runs only after an error.
        On Error GoTo Err_Handler

        ' Starting at False means an unmatched name needs no Case Else to give a result.
        Dim lblnReturnValue As Boolean = False

        Select Case vstrSubReportName
            Case "qryReportCompanyTotalsDepartmentPaymentMethod", _
                     "qryReportCompanyTotalsPaymentMethod", _
                     "qryReportCompanyTotalsDepartmentAdditions", _
                     "qryReportCompanyTotalsDepartmentDeductions", _
                       "qryReportCompanyTotalsAdditions", _
                   "qryReportCompanyTotalsDeductions", _
                   "qryReportCompanyTotalsDeptAEO", _
                 "qryReportCompanyTotalsAEO"
                lblnReturnValue = True

            Case "qryReportPaymentDeductionAnalysisBasicPay", _
                 "qryReportPaymentDeductionAnalysisSSP", _
                     "qryReportPaymentDeductionAnalysisSMP", _
                     "qryReportPaymentDeductionAnalysisStudentLoan", _
                      "qryReportPaymentDeductionAnalysisTaxCredits", _
                       "qryReportPaymentDeductionAnalysisAdditionalUnion1", _
                        "qryReportPaymentDeductionAnalysisAdditionalUnion2", _
                         "qryReportPaymentDeductionAnalysisSAP", _
                          "qryReportPaymentDeductionAnalysisSPP", _
                           "qryReportPaymentDeductionAnalysisASPP", _
                            "qryReportPaymentDeductionAnalysisSHPP"
                lblnReturnValue = True

            Case "qryReportP14P60NINoMatch", "qryReportP14P60NIUnion1", _
                      "qryReportP14P60NIUnion2", "qryReportP60NINoMatch", _
                      "qryReportP60NIUnion1", "qryReportP60NIUnion2"
                lblnReturnValue = True

            Case "qryReportCalcAuditDeductions", "qryReportCalcAuditPayments", _
                       "qryReportCalculationAuditEmployeePensions", _
                       "qryReportCalculationAuditEmployerPensions"
                lblnReturnValue = True

            Case "qryReportPayslipDeductions", "qryReportAddressPayslipDeductions", _
                "qryReportPressureSealPayslipDeductions", "qryReportSecurityPayslipDeductions", _
                       "qryReportPayslipPayments", "qryReportAddressPayslipPayments", _
                        "qryReportPressureSealPayslipPayments", "qryReportSecurityPayslipPayments", _
                         "qryReportPayslipPensions", "qryReportAddressPayslipPensions", _
                          "qryReportPressureSealPayslipPensions", "qryReportSecurityPayslipPensions", _
                           "qryReportPayslipPensionER", _
                           "qryReportPayslipDeductionsTotal", _
                      "qryReportPayslipPensionsTotal", _
                      "qryReportPayslipPaymentsTotal", "qryReportPayslipBacsList", _
                      "qryReportPayslipBacsListTotals", _
                      "qryReportPayslipDeductionsUnion1", "qryReportPayslipDeductionsTotalUnion1", _
                      "qryReportPayslipDeductionsUnion2", "qryReportPayslipDeductionsTotalUnion2", _
                        "qryReportSAGESecurityPayslipPensions", "qryReportSAGESecurityPayslipPayments", _
                         "qryReportSAGESecurityPayslipPayments", "qryReportSAGESecurityPayslipPensions", _
                       "qryReportPayslipPaymethod", "qryReportPayslipCheque"
                lblnReturnValue = True

            Case "qryReportBACSListDeductions"
                lblnReturnValue = True

            Case "qryReportP11NISub", "qryReportPressureSealPayslipGP", _
                       "qryReportPressureSealPayslipRefund", "qryReportPressuresealPayslipTotalPension", _
                        "qryReportPressureSealPayslipGPSP"
                lblnReturnValue = True

            Case "qryReportTaxNIYearToDateNI", "qryReportP45TaxNIYTDNI"
                lblnReturnValue = True

            Case "qryReportPensionSummaryYearToDate"
                lblnReturnValue = True

            Case "qryReportSubBacsAuth", "qryReportBacsAuthTwoWeeks", _
                        "qryReportBacsAuthFourWeeks", "qryReportBacsAuthWeeks", _
                        "qryReportBacsAuthMonths"
                lblnReturnValue = True

            Case "qryReportPayslipBacsListTotals"
                lblnReturnValue = True

            Case "qryReportDeptCostingAdditions", "qryReportDeptCostingDeductions", _
                      "qryReportDeptCostingAEO", "qryReportDeptCostingPaymentMethod"
                lblnReturnValue = True

            Case "qryReportDepartmentCostTotalAdditions", "qryReportDepartmentCostTotalAEO", _
                  "qryReportDepartmentCostTotalDeductions", "qryReportDepartmentCostTotalPaymentMethod"
                lblnReturnValue = True

            Case "qryReportAverageHoursAddDed", "qryReportAverageHoursPay", _
                "qryReportAverageHoursLastYearPay"
                lblnReturnValue = True

            Case "qryReportHolidayCreditsSummarySub"
                lblnReturnValue = True

            Case "qryReportIRRemSub", "qryReportIRRemittanceIRPayments", _
                   "qryReportIRRemittanceIRReturns", "qryReportIRRemittanceTaxNI"
                lblnReturnValue = True

            Case "qryReportJSA3MonthSummary", "qryReportJSAPayslipSummary", _
            "qryReportJSAEOYTotal", _
                    "qryReportJSAPayslipThisPeriod"
                lblnReturnValue = True

            Case "qryReportP35SummaryCTTax"
                lblnReturnValue = True

            Case "qryReportJobCostingEmployee", "qryReportJobCostingWithoutMatching", _
                    "qryReportJobCostingCalcGP"
                lblnReturnValue = True

            Case "qryReportMacProAEO", "qryReportMacProDed", _
                 "qryReportMacProNonTaxAdd", "qryReportMacProPayments"
                lblnReturnValue = True

            Case "qryReportCisDedStatSub", "qryReportPensionYTDSub"
                lblnReturnValue = True

            Case "qryReportCompanyDetailsMonthEnd", "qryReportCompanyDetailsMonthPayslipDate", _
            "qryReportCompanyDetailsWeekEnd", "qryReportCompanyDetailsWeekPayslipDate"
                lblnReturnValue = True
        End Select

        ' Names that matched no clause arrive here still holding the initial False.
        Return lblnReturnValue

Err_Handler:
        ' Only errors whose source is still this assembly's default name are relabelled, so an
        ' error already tagged by a deeper call keeps its more specific source as it travels
        ' upward.
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modReports.RequiresWhereClause"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description) 'rethrow error to trap function

    End Function

    ''' <summary>
    ''' Returns True when the current report id is 37, 36, 23 or 45, and False for any other id. The
    ''' first three are the ids IsPayMethodReport accepts, so every pay-method report also counts
    ''' here, as does id 45.
    ''' </summary>
    Private Function UnlinkedSubreport() As Boolean

        On Error GoTo Err_Handler

        Dim lblnReturnValue As Boolean = False

        ' The id comes from the shared report values object, so that object must be set
        ' beforehand; an error reading it goes to the handler and is re-raised with this
        ' function's name.
        Select Case gObjReportValues.ReportId
            Case 37
                lblnReturnValue = True
            Case 36
                lblnReturnValue = True
            Case 23
                lblnReturnValue = True
            Case 45
                lblnReturnValue = True
        End Select

        Return lblnReturnValue

Err_Handler:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modReports.UnlinkedSubreport"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description) 'rethrow error to trap function

    End Function

    ''' <summary>
    ''' Returns True for ids 37, 36 and 23, the same ids that SetTextForPayMethod and
    ''' AbortForEmptySubReport act on. Id 45 is not included here although UnlinkedSubreport accepts
    ''' it, so id 45 gives False here and True there.
    ''' </summary>
    Private Function IsPayMethodReport() As Boolean

        On Error GoTo Err_Handler

        Dim lblnReturnValue As Boolean = False

        Select Case gObjReportValues.ReportId
            Case 37
                lblnReturnValue = True
            Case 36
                lblnReturnValue = True
            Case 23
                lblnReturnValue = True
        End Select

        Return lblnReturnValue

Err_Handler:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modReports.IsPayMethodReport"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description) 'rethrow error to trap function

    End Function


    ''' <summary>
    ''' Picks a form title, a user number caption and a bank name for each of the three pay-method
    ''' ids, and returns True when a set was picked. For any other id the three strings stay
    ''' unassigned and the result is False. For example, id 36 selects the second set of captions
    ''' and returns True, while id 45 returns False.
    ''' </summary>
    Private Function SetTextForPayMethod() As Boolean

        On Error GoTo Err_Handler

        Dim lblnReturnValue As Boolean = False
        Dim lstrBankName As String
        Dim lstrUserNumberText As String
        Dim lstrReportName As String

        ' The id decides which caption set applies; the ids matched here are the same three listed
        ' in IsPayMethodReport.
        Select Case gObjReportValues.ReportId
            Case 37
                lstrReportName = "TELEPAY PAYMENT INPUT FORM"
                lstrUserNumberText = "TELEPAY User Number and Name"
                lstrBankName = "Lloyds Bank"
                lblnReturnValue = True
            Case 36
                lstrReportName = "FAXPAY PAYMENT INPUT FORM"
                lstrUserNumberText = "FAXPAY User Number and Name"
                lstrBankName = "HSBC"
                lblnReturnValue = True
            Case 23
                lstrReportName = "AUTOPAY SERVICE PAYMENT INPUT FORM"
                lstrUserNumberText = "AUTOPAY User Number and Name"
                lstrBankName = "NATWEST"
                lblnReturnValue = True


        End Select

        Return lblnReturnValue

Err_Handler:
        ' Error 438 is the Visual Basic runtime error for an object that does not support a
        ' property or method. It is not raised further: Resume Next carries execution on with the
        ' statement after the one that failed.
        If Err.Number = 438 Then
            Resume Next
        End If
        ' Every other error takes the same relabel-and-raise path as the other functions in this
        ' module.
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modReports.SetTextForPayMethod"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description) 'rethrow error to trap function

    End Function

    ''' <summary>
    ''' Returns True for ids 23, 36 and 37, the same set IsPayMethodReport accepts, and False for
    ''' every other id.
    ''' </summary>
    Private Function AbortForEmptySubReport() As Boolean
        On Error GoTo Err_Handler
        Dim lblnReturnValue As Boolean = False
        Select Case gObjReportValues.ReportId
            Case 23, 36, 37
                lblnReturnValue = True
            ' Covers every other id explicitly, including 45, which gives False here although
            ' UnlinkedSubreport returns True for it.
            Case Else
                lblnReturnValue = False
        End Select
        Return lblnReturnValue
' Reached only after an error, because the Return above ends the normal path before this label.
Err_Handler:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modReports.AbortForEmptySubReport"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description) 'rethrow error to trap function
    End Function


End Module
