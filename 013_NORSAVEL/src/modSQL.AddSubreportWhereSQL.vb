' Builds the filter text for a subreport's query, with the subreport's query name choosing which
' filters apply. AddSubreportWhereSQL takes the caller's clause by reference and passes it through
' a fixed series of BuildWhereSQL calls, each given a string filter code and the base SQL. Some
' branches also reset, extend or rewrite the clause text directly. Settings on gObjReportValues
' and gobjGlobalData decide which optional codes are added, and a few branches change those
' settings around a call. Two branches also send the finished SQL to ReplaceFunctionSQL on
' mcnnTorteTec.
Option Strict Off
Option Explicit On

Imports BRASAVEL
Imports DORVAVO
Imports Microsoft.VisualBasic.FileIO
Imports System.IO.File
Imports TelreNia1718
Imports GalneRen1718.clsCrystal

Partial Module modSQL

    ''' <summary>
    ''' rstrWhere is read and updated in place and holds the clause when the function returns.
    ''' vstrSQl goes unchanged to every BuildWhereSQL call. The result is True when a Case branch
    ''' matched or when the ContinueSubReport check at the end added code 16, and False otherwise.
    ''' </summary>
    Public Function AddSubreportWhereSQL(ByRef rstrWhere As String, vstrSQl As String, vstrSubReportName As String) As Boolean

        ' Every failure goes to PROC_ERR, which raises the error again, so the caller gets an
        ' error rather than a False result.
        On Error GoTo PROC_ERR

        ' Stays False for names that reach Case Else, unless ContinueSubReport later returns False
        ' for that name.
        AddSubreportWhereSQL = False

        ' Inside this block a leading dot means gObjReportValues, so .GlobalReport and
        ' gObjReportValues.SelectAllAdditionDeductions read the same object.
        With gObjReportValues

            ' Select Case uses the first label that matches, so when a name appears in two groups
            ' only the earlier group ever handles it.
            Select Case vstrSubReportName

                Case "qryReportCompanyTotalsDepartmentPaymentMethod", "qryReportCompanyTotalsDepartmentAdditions", "qryReportCompanyTotalsDepartmentDeductions", "qryReportCompanyTotalsDeptAEO", _
                    "qryReportCompanyTotalsPaymentMethod"

                    ' Each call receives the clause built so far, so the order of the calls in a
                    ' branch is the order in which the codes reach BuildWhereSQL.
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    BuildWhereSQL(rstrWhere, "06", vstrSQl)
                    BuildWhereSQL(rstrWhere, "18", vstrSQl)
                    'Global Report
                    If .GlobalReport = True Then
                        BuildWhereSQL(rstrWhere, "50", vstrSQl)

                    Else
                        BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    End If
                    BuildWhereSQL(rstrWhere, "03", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    AddSubreportWhereSQL = True

                Case "qryReportCompanyTotalsAdditions", "qryReportCompanyTotalsDeductions", "qryReportCompanyTotalsAEO"

                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    BuildWhereSQL(rstrWhere, "06", vstrSQl)
                    BuildWhereSQL(rstrWhere, "18", vstrSQl)
                    'Global Report
                    If .GlobalReport = True Then
                        ' This group swaps between 145 and 144, not 50 and 02, but keeps the same
                        ' surrounding codes as the group above.
                        BuildWhereSQL(rstrWhere, "145", vstrSQl)

                    Else
                        BuildWhereSQL(rstrWhere, "144", vstrSQl)
                    End If
                    BuildWhereSQL(rstrWhere, "03", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    AddSubreportWhereSQL = True

                Case "qryReportPaymentDeductionAnalysisAdditionalUnion1"

                    ' Code 17 is applied only when not every addition and deduction is selected.
                    ' When SelectAllAdditionDeductions is True the branch starts at 18.
                    If gObjReportValues.SelectAllAdditionDeductions = False Then

                        BuildWhereSQL(rstrWhere, "17", vstrSQl)
                    End If
                    BuildWhereSQL(rstrWhere, "18", vstrSQl)
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    BuildWhereSQL(rstrWhere, "03", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    BuildWhereSQL(rstrWhere, "41", vstrSQl)
                    ' Code 01 depends on the global EmpAddDedAnalysis setting, not on the report
                    ' values. The same test appears in all three analysis branches.
                    If gobjGlobalData.EmpAddDedAnalysis = True Then
                        BuildWhereSQL(rstrWhere, "01", vstrSQl)

                    End If

                    AddSubreportWhereSQL = True

                Case "qryReportPaymentDeductionAnalysisAdditionalUnion2"

                    ' Identical to the Union1 branch apart from using code 21 instead of 17 for
                    ' the partial selection.
                    If gObjReportValues.SelectAllAdditionDeductions = False Then

                        BuildWhereSQL(rstrWhere, "21", vstrSQl)
                    End If
                    BuildWhereSQL(rstrWhere, "18", vstrSQl)
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    BuildWhereSQL(rstrWhere, "03", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    BuildWhereSQL(rstrWhere, "41", vstrSQl)
                    If gobjGlobalData.EmpAddDedAnalysis = True Then
                        BuildWhereSQL(rstrWhere, "01", vstrSQl)

                    End If

                    AddSubreportWhereSQL = True

                Case "qryReportPaymentDeductionAnalysisBasicPay", "qryReportPaymentDeductionAnalysisSSP", "qryReportPaymentDeductionAnalysisSMP", _
                    "qryReportPaymentDeductionAnalysisStudentLoan", "qryReportPaymentDeductionAnalysisTaxCredits", "qryReportPaymentDeductionAnalysisAdditional", "qryReportPaymentDeductionAnalysisSAP", "qryReportPaymentDeductionAnalysisSPP", "qryReportPaymentDeductionAnalysisASPP", "qryReportPaymentDeductionAnalysisSHPP"
                    ' Every name in this group gets the same base codes. The checks below then add
                    ' code 69 for a statutory type whose Show flag is off.
                    BuildWhereSQL(rstrWhere, "18", vstrSQl)
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    BuildWhereSQL(rstrWhere, "03", vstrSQl)
                    BuildWhereSQL(rstrWhere, "06", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    BuildWhereSQL(rstrWhere, "41", vstrSQl)
                    If gobjGlobalData.EmpAddDedAnalysis = True Then
                        BuildWhereSQL(rstrWhere, "01", vstrSQl)

                    End If
                    ' The name can equal only one of the six compared names, so at most one of
                    ' these tests adds code 69. For example,
                    ' "qryReportPaymentDeductionAnalysisSMP" with ShowSMP False adds 69 once, and
                    ' ShowSSP has no effect on it.
                    If vstrSubReportName = "qryReportPaymentDeductionAnalysisSSP" And (.ShowSSP = False) Then
                        BuildWhereSQL(rstrWhere, "69", vstrSQl)

                    End If
                    If vstrSubReportName = "qryReportPaymentDeductionAnalysisSMP" And (.ShowSMP = False) Then
                        BuildWhereSQL(rstrWhere, "69", vstrSQl)

                    End If
                    If vstrSubReportName = "qryReportPaymentDeductionAnalysisSPP" And (.ShowSPP = False) Then
                        BuildWhereSQL(rstrWhere, "69", vstrSQl)

                    End If
                    If vstrSubReportName = "qryReportPaymentDeductionAnalysisSAP" And (.ShowSAP = False) Then
                        BuildWhereSQL(rstrWhere, "69", vstrSQl)

                    End If
                    If vstrSubReportName = "qryReportPaymentDeductionAnalysisASPP" And (.ShowASPP = False) Then
                        BuildWhereSQL(rstrWhere, "69", vstrSQl)

                    End If
                    If vstrSubReportName = "qryReportPaymentDeductionAnalysisSHPP" And (.ShowShPP = False) Then
                        BuildWhereSQL(rstrWhere, "69", vstrSQl)
                    End If

                    AddSubreportWhereSQL = True

                Case "qryReportP14P60NIUnion1"
                    ' Clearing the clause first throws away anything the caller passed in, so the
                    ' SQL sent below contains only codes 30 and 02.
                    rstrWhere = ""
                    BuildWhereSQL(rstrWhere, "30", vstrSQl)
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)

                    ' The base SQL with the new clause appended is handed to ReplaceFunctionSQL
                    ' under the subreport's own name, using the module connection mcnnTorteTec.
                    ' rstrWhere still holds the clause for the caller afterwards.
                    ReplaceFunctionSQL("qryReportP14P60NIUnion1", vstrSQl & rstrWhere, mcnnTorteTec)

                    AddSubreportWhereSQL = True


                Case "qryReportP60NIUnion1"
                    ' Same steps as the P14P60 Union1 branch, under this query's own name.
                    rstrWhere = ""
                    BuildWhereSQL(rstrWhere, "30", vstrSQl)
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)

                    ReplaceFunctionSQL("qryReportP60NIUnion1", vstrSQl & rstrWhere, mcnnTorteTec)

                    AddSubreportWhereSQL = True

                ' Unlike the Union1 branches, the incoming clause is kept and codes 29 and 32 are
                ' added to it, and nothing is sent to ReplaceFunctionSQL.
                Case "qryReportP14P60NIUnion2", "qryReportP60NIUnion2"
                    BuildWhereSQL(rstrWhere, "29", vstrSQl)
                    BuildWhereSQL(rstrWhere, "32", vstrSQl)
                    AddSubreportWhereSQL = True

                Case "qryReportCalcAuditDeductions", "qryReportCalcAuditPayments", "qryReportCalculationAuditEmployeePensions", "qryReportCalculationAuditEmployerPensions"


                    ' The four calculation audit queries share codes 02, 04, 01 and 35 in this
                    ' order and have no optional filters.
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    BuildWhereSQL(rstrWhere, "01", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    AddSubreportWhereSQL = True

                ' This is the first group that lists qryReportPayslipPayments, so that name is
                ' handled here and not in the larger payslip group further down.
                Case "qryReportPayslipPayments", "qryReportPayslipDeductions"

                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    ' Code 04 is added only for report id 114. Every other report reaching this
                    ' branch skips it.
                    If gObjReportValues.ReportId = 114 Then
                        BuildWhereSQL(rstrWhere, "04", vstrSQl)

                    End If
                    BuildWhereSQL(rstrWhere, "01", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    BuildWhereSQL(rstrWhere, "41", vstrSQl)
                    If (vstrSubReportName = "qryReportPayslipPaymentsTotal" Or vstrSubReportName = "qryReportPayslipDeductionsTotal" Or _
                    vstrSubReportName = "qryReportPayslipPensionsTotal") And (gObjReportValues.ReportId = 65 Or gObjReportValues.ReportId = 64) Then
                        BuildWhereSQL(rstrWhere, "31", vstrSQl)
                        BuildWhereSQL(rstrWhere, "33", vstrSQl)

                    End If

                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    ' Code 152 is the last code added in this branch.
                    BuildWhereSQL(rstrWhere, "152", vstrSQl)
                    AddSubreportWhereSQL = True

                ' Code 18 follows the four codes shared with the other payslip branches.
                Case "qryReportPayslipDeductionsUnion1", "qryReportPayslipDeductionsUnion2"
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "01", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    BuildWhereSQL(rstrWhere, "41", vstrSQl)

                    BuildWhereSQL(rstrWhere, "18", vstrSQl)
                    If (vstrSubReportName = "qryReportPayslipDeductionsTotalUnion1" Or vstrSubReportName = "qryReportPayslipDeductionsTotalUnion2") _
                        And (gObjReportValues.ReportId = 65) Then
                        BuildWhereSQL(rstrWhere, "31", vstrSQl)
                        BuildWhereSQL(rstrWhere, "33", vstrSQl)

                    End If

                    AddSubreportWhereSQL = True

                ' Names listed here take the shared payslip codes. The Total, PensionER and Cheque
                ' names also get codes 31 and 33 when the report id is 64 or 65.
                Case "qryReportAddressPayslipDeductions", "qryReportPressureSealPayslipDeductions", "qryReportSecurityPayslipDeductions", "qryReportPayslipPayments", "qryReportAddressPayslipPayments", "qryReportPressureSealPayslipPayments", "qryReportSecurityPayslipPayments", "qryReportPayslipPensions", "qryReportAddressPayslipPensions", "qryReportPressureSealPayslipPensions", "qryReportSecurityPayslipPensions", "qryReportPayslipPensionER", "qryReportPayslipDeductionsTotal", "qryReportPayslipPensionsTotal", "qryReportPayslipPaymentsTotal", "qryReportSAGESecurityPayslipPensions", "qryReportSAGESecurityPayslipPayments", "qryReportSAGESecurityPayslipPayments", "qryReportSAGESecurityPayslipPensions"

                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    'hack to fix sage security defect - need to remove employer pensions
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    'end fix
                    BuildWhereSQL(rstrWhere, "01", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    BuildWhereSQL(rstrWhere, "41", vstrSQl)
                    ' For example, qryReportPayslipPensionsTotal with report id 64 gets 31 and 33.
                    ' The same name with any other report id stops at code 41.
                    If (vstrSubReportName = "qryReportPayslipPaymentsTotal" Or vstrSubReportName = "qryReportPayslipDeductionsTotal" Or _
                        vstrSubReportName = "qryReportPayslipPensionsTotal" Or vstrSubReportName = "qryReportPayslipPensionER" Or vstrSubReportName = "qryReportPayslipCheque") _
                        And (gObjReportValues.ReportId = 65 Or gObjReportValues.ReportId = 64) Then
                        BuildWhereSQL(rstrWhere, "31", vstrSQl)
                        BuildWhereSQL(rstrWhere, "33", vstrSQl)

                    End If

                    AddSubreportWhereSQL = True

                Case "qryReportPayslipPaymethod"


                    ' The payment method subreport uses the five shared payslip codes and nothing
                    ' else.
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    BuildWhereSQL(rstrWhere, "01", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    BuildWhereSQL(rstrWhere, "41", vstrSQl)


                    AddSubreportWhereSQL = True

                Case "qryReportPayslipBacsList"

                    ' Code 47 comes before the shared payslip codes in both BACS list branches.
                    BuildWhereSQL(rstrWhere, "47", vstrSQl)
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    BuildWhereSQL(rstrWhere, "01", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    BuildWhereSQL(rstrWhere, "41", vstrSQl)
                    AddSubreportWhereSQL = True

                ' This is the first label for qryReportPayslipBacsListTotals, so Select Case sends
                ' that name here. Codes 31 and 33 are added only for report id 64.
                Case "qryReportPayslipBacsListTotals"
                    BuildWhereSQL(rstrWhere, "47", vstrSQl)
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    BuildWhereSQL(rstrWhere, "01", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    BuildWhereSQL(rstrWhere, "41", vstrSQl)
                    BuildWhereSQL(rstrWhere, "03", vstrSQl)
                    If gObjReportValues.ReportId = 64 Then
                        BuildWhereSQL(rstrWhere, "31", vstrSQl)
                        BuildWhereSQL(rstrWhere, "33", vstrSQl)

                    End If
                    AddSubreportWhereSQL = True

                Case "qryReportPayslipCheque"

                    ' Code 31 is always added here. Only code 33 depends on the report id being 64
                    ' or 65.
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    BuildWhereSQL(rstrWhere, "41", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    BuildWhereSQL(rstrWhere, "31", vstrSQl)
                    If gObjReportValues.ReportId = 65 Or gObjReportValues.ReportId = 64 Then
                        BuildWhereSQL(rstrWhere, "33", vstrSQl)
                    End If
                    AddSubreportWhereSQL = True

                Case "qryReportPressureSealPayslipGP", "qryReportPressureSealPayslipRefund", "qryReportPressureSealPayslipGPSP"

                    ' The incoming clause is discarded and rebuilt from codes 02, 42, 01, 35 and
                    ' 41.
                    rstrWhere = ""
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "42", vstrSQl)
                    BuildWhereSQL(rstrWhere, "01", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    BuildWhereSQL(rstrWhere, "41", vstrSQl)
                    ' The clause ends with a grouping on tblPay.lngFKEmployee and a terminating
                    ' semicolon, so no further text can be added after it here.
                    rstrWhere = rstrWhere & " GROUP BY tblPay.lngFKEmployee;"
                    AddSubreportWhereSQL = True

                Case "qryReportPressuresealPayslipTotalPension"

                    ' Same reset and codes as the GP and refund branch, without the GROUP BY
                    ' suffix.
                    rstrWhere = ""
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "42", vstrSQl)
                    BuildWhereSQL(rstrWhere, "01", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    BuildWhereSQL(rstrWhere, "41", vstrSQl)
                    AddSubreportWhereSQL = True


                Case "qryReportPayslipDeductionsTotalUnion1", "qryReportPayslipDeductionsTotalUnion2"
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    BuildWhereSQL(rstrWhere, "01", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    BuildWhereSQL(rstrWhere, "41", vstrSQl)

                    ' Inside this branch the name test always holds, so codes 31 and 33 depend
                    ' only on report id 64 or 65.
                    If (vstrSubReportName = "qryReportPayslipDeductionsTotalUnion1" Or vstrSubReportName = "qryReportPayslipDeductionsTotalUnion2") _
                        And (gObjReportValues.ReportId = 65 Or gObjReportValues.ReportId = 64) Then
                        BuildWhereSQL(rstrWhere, "31", vstrSQl)
                        BuildWhereSQL(rstrWhere, "33", vstrSQl)

                    End If

                    AddSubreportWhereSQL = True

                Case "qryReportBACSListDeductions"

                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "03", vstrSQl)
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    BuildWhereSQL(rstrWhere, "06", vstrSQl)

                    BuildWhereSQL(rstrWhere, "05", vstrSQl)
                    ' The current company's BacsReportIncOpenedEmp setting chooses code 41 when
                    ' True and code 20 when False. Exactly one of the two is added.
                    If gobjGlobalData.CurrentCompany.BacsReportIncOpenedEmp = True Then
                        BuildWhereSQL(rstrWhere, "41", vstrSQl)
                    Else
                        BuildWhereSQL(rstrWhere, "20", vstrSQl)
                    End If
                    AddSubreportWhereSQL = True
                Case "qryReportP11NISub"
                    BuildWhereSQL(rstrWhere, "01", vstrSQl)
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "18", vstrSQl)
                    BuildWhereSQL(rstrWhere, "34", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    BuildWhereSQL(rstrWhere, "41", vstrSQl)

                    ' Codes 36 and 05 are added only while DisablePayFreq is False, so turning the
                    ' flag on drops both.
                    If Not gObjReportValues.DisablePayFreq Then
                        BuildWhereSQL(rstrWhere, "36", vstrSQl)
                        BuildWhereSQL(rstrWhere, "05", vstrSQl)
                    End If

                    AddSubreportWhereSQL = True


                ' Both year-to-date NI subreports use only codes 02 and 35.
                Case "qryReportTaxNIYearToDateNI", "qryReportP45TaxNIYTDNI"
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    AddSubreportWhereSQL = True


                Case "qryReportPensionSummaryYearToDate"
                    ' The pension summary subreport adds only codes 02 and 42.
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "42", vstrSQl)

                    AddSubreportWhereSQL = True

                Case "qryReportSubBacsAuth"

                    ' Code 20 comes after 04 here, and 18 is the last code added.
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "03", vstrSQl)
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    BuildWhereSQL(rstrWhere, "20", vstrSQl)
                    BuildWhereSQL(rstrWhere, "06", vstrSQl)
                    BuildWhereSQL(rstrWhere, "18", vstrSQl)
                    AddSubreportWhereSQL = True

                Case "qryReportBacsAuthTwoWeeks", "qryReportBacsAuthFourWeeks", "qryReportBacsAuthWeeks", "qryReportBacsAuthMonths"

                    ' All four BACS authorisation period queries share the single code 02.
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)


                    AddSubreportWhereSQL = True

                Case "qryReportPayslipBacsListTotals"

                    BuildWhereSQL(rstrWhere, "47", vstrSQl)
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "01", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    BuildWhereSQL(rstrWhere, "41", vstrSQl)
                    BuildWhereSQL(rstrWhere, "03", vstrSQl)
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    BuildWhereSQL(rstrWhere, "06", vstrSQl)
                    BuildWhereSQL(rstrWhere, "10", vstrSQl)
                    BuildWhereSQL(rstrWhere, "18", vstrSQl)
                    BuildWhereSQL(rstrWhere, "31", vstrSQl)
                    BuildWhereSQL(rstrWhere, "10", vstrSQl)

                    'NI Programme
                    BuildWhereSQL(rstrWhere, "38", vstrSQl)

                    AddSubreportWhereSQL = True

                ' Both department costing groups add only codes 03 and 04, in that order.
                Case "qryReportDeptCostingAdditions", "qryReportDeptCostingDeductions", "qryReportDeptCostingAEO", "qryReportDeptCostingPaymentMethod"
                    BuildWhereSQL(rstrWhere, "03", vstrSQl)
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    AddSubreportWhereSQL = True

                Case "qryReportDepartmentCostTotalAdditions", "qryReportDepartmentCostTotalAEO", "qryReportDepartmentCostTotalDeductions", "qryReportDepartmentCostTotalPaymentMethod"
                    BuildWhereSQL(rstrWhere, "03", vstrSQl)
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    AddSubreportWhereSQL = True

                ' Codes 57 and 58 follow 02 and 03 for both average-hours queries.
                Case "qryReportAverageHoursAddDed", "qryReportAverageHoursPay"
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "03", vstrSQl)
                    BuildWhereSQL(rstrWhere, "57", vstrSQl)
                    BuildWhereSQL(rstrWhere, "58", vstrSQl)
                    AddSubreportWhereSQL = True

                Case "qryReportAverageHoursLastYearPay"
                    ' The last-year query drops 02 and uses code 66 after 03.
                    BuildWhereSQL(rstrWhere, "03", vstrSQl)
                    BuildWhereSQL(rstrWhere, "66", vstrSQl)
                    AddSubreportWhereSQL = True

                Case "qryReportHolidayCreditsSummarySub"
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    ' SuppressSuperceded is set before code 39 is built and is not reset here, so
                    ' it is still True on gObjReportValues after this function returns.
                    gObjReportValues.SuppressSuperceded = True
                    BuildWhereSQL(rstrWhere, "39", vstrSQl)
                    BuildWhereSQL(rstrWhere, "18", vstrSQl)

                    AddSubreportWhereSQL = True
                Case "qryReportIRRemSub"
                    ' The IR remittance subreport starts from code 78 and ends with code 38.
                    BuildWhereSQL(rstrWhere, "78", vstrSQl)
                    BuildWhereSQL(rstrWhere, "41", vstrSQl)
                    BuildWhereSQL(rstrWhere, "18", vstrSQl)
                    BuildWhereSQL(rstrWhere, "38", vstrSQl)
                    AddSubreportWhereSQL = True

                Case "qryReportIRRemittanceIRReturns"
                    ' Each Case block has its own scope, so declaring lint again in the next two
                    ' branches does not clash.
                    Dim lint As Integer
                    lint = gObjReportValues.TaxPeriodStart
                    ' TaxPeriodStart is forced to 1 only while code 80 is built and then restored.
                    ' For example, a report starting at period 7 builds 80 from period 1 and
                    ' leaves TaxPeriodStart at 7 again. If BuildWhereSQL raises in between, the
                    ' restore is skipped and the value stays 1.
                    gObjReportValues.TaxPeriodStart = 1
                    BuildWhereSQL(rstrWhere, "80", vstrSQl)
                    gObjReportValues.TaxPeriodStart = lint
                    AddSubreportWhereSQL = True

                Case "qryReportIRRemittanceIRPayments"
                    Dim lint As Integer
                    lint = gObjReportValues.TaxPeriodStart
                    gObjReportValues.TaxPeriodStart = 1
                    BuildWhereSQL(rstrWhere, "79", vstrSQl)
                    ' Codes 79 and 03 are built while TaxPeriodStart is 1. Code 95 comes after the
                    ' restore, so it uses the report's own start period.
                    BuildWhereSQL(rstrWhere, "03", vstrSQl)
                    gObjReportValues.TaxPeriodStart = lint
                    BuildWhereSQL(rstrWhere, "95", vstrSQl)
                    AddSubreportWhereSQL = True

                Case "qryReportIRRemittanceTaxNI"
                    Dim lint As Integer
                    lint = gObjReportValues.TaxPeriodStart
                    gObjReportValues.TaxPeriodStart = 1
                    ' ExcludeCTCode is on only for code 77 and is then set to False, not back to
                    ' an earlier value. An error inside that call leaves it True.
                    gobjGlobalData.ExcludeCTCode = True
                    BuildWhereSQL(rstrWhere, "77", vstrSQl)
                    gobjGlobalData.ExcludeCTCode = False
                    gObjReportValues.TaxPeriodStart = lint
                    ' Code 96 uses the restored start period, like code 95 in the payments branch.
                    BuildWhereSQL(rstrWhere, "96", vstrSQl)
                    AddSubreportWhereSQL = True

                Case "qryReportJSA3MonthSummary"
                    ' The three-month JSA summary uses four shared payslip codes in this order.
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    BuildWhereSQL(rstrWhere, "41", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    AddSubreportWhereSQL = True

                Case "qryReportJSAPayslipSummary"
                    ' Code 35 is passed twice, before and after the other codes.
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    BuildWhereSQL(rstrWhere, "03", vstrSQl)
                    BuildWhereSQL(rstrWhere, "06", vstrSQl)
                    BuildWhereSQL(rstrWhere, "10", vstrSQl)
                    BuildWhereSQL(rstrWhere, "18", vstrSQl)
                    BuildWhereSQL(rstrWhere, "19", vstrSQl)
                    BuildWhereSQL(rstrWhere, "05", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    AddSubreportWhereSQL = True

                Case "qryReportJSAEOYTotal"
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "86", vstrSQl)
                    ' String.Replace is case sensitive and changes every occurrence, so only
                    ' uppercase WHERE text in the clause becomes HAVING. For example, " WHERE a =
                    ' 1" becomes " HAVING a = 1", and a lowercase "where" would be left unchanged.
                    rstrWhere = rstrWhere.Replace("WHERE", "HAVING")
                    AddSubreportWhereSQL = True

                Case "qryReportJSAPayslipThisPeriod"
                    ' Each of the next two subreports is filtered by one code only, 90 or 91.
                    BuildWhereSQL(rstrWhere, "90", vstrSQl)
                    AddSubreportWhereSQL = True

                Case "qryReportP35SummaryCTTax"
                    BuildWhereSQL(rstrWhere, "91", vstrSQl)
                    AddSubreportWhereSQL = True

                Case "qryReportJobCostingEmployee"
                    ' The employee job costing query adds code 41 at the end. The gross pay query
                    ' below stops after 04.
                    BuildWhereSQL(rstrWhere, "03", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    BuildWhereSQL(rstrWhere, "06", vstrSQl)
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "41", vstrSQl)

                    AddSubreportWhereSQL = True

                Case "qryReportJobCostingWithoutMatching"
                    ' The unmatched job costing query uses only code 94.
                    BuildWhereSQL(rstrWhere, "94", vstrSQl)
                    AddSubreportWhereSQL = True

                Case "qryReportJobCostingCalcGP"
                    BuildWhereSQL(rstrWhere, "03", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    BuildWhereSQL(rstrWhere, "06", vstrSQl)
                    BuildWhereSQL(rstrWhere, "04", vstrSQl)


                    AddSubreportWhereSQL = True

                Case "qryReportMacProAEO", "qryReportMacProDed", "qryReportMacProNonTaxAdd", "qryReportMacProPayments"
                    ' All four MacPro subreports use only codes 02 and 01.
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "01", vstrSQl)

                    AddSubreportWhereSQL = True

                Case "qryReportCisDedStatSub"
                    ' The CIS deduction statement subreport takes seven codes, starting at 101 and
                    ' ending at 111.
                    BuildWhereSQL(rstrWhere, "101", vstrSQl)
                    BuildWhereSQL(rstrWhere, "76", vstrSQl)
                    BuildWhereSQL(rstrWhere, "41", vstrSQl)
                    BuildWhereSQL(rstrWhere, "35", vstrSQl)
                    BuildWhereSQL(rstrWhere, "02", vstrSQl)
                    BuildWhereSQL(rstrWhere, "98", vstrSQl)
                    BuildWhereSQL(rstrWhere, "111", vstrSQl)

                    AddSubreportWhereSQL = True


                Case "qryReportPensionYTDSub"
                    ' The company test is joined with a leading "and", so it relies on the clause
                    ' already holding a WHERE. For example, with CompanyId 12 the text " and
                    ' tblEmployee.lngFKCompany = 12" is appended.
                    rstrWhere = rstrWhere & " and tblEmployee.lngFKCompany = " & .CompanyId

                    AddSubreportWhereSQL = True

                Case "qryReportCompanyDetailsMonthEnd", "qryReportCompanyDetailsMonthPayslipDate"
                    ' The sort on month number goes after whatever filter text the caller passed
                    ' in, and the week branch below does the same with week number.
                    rstrWhere = rstrWhere & " " & "ORDER BY TBLCOMPANYMONTH.LNGMONTHNUMBER "
                    AddSubreportWhereSQL = True

                Case "qryReportCompanyDetailsWeekEnd", "qryReportCompanyDetailsWeekPayslipDate"
                    rstrWhere = rstrWhere & " " & "ORDER BY TBLCOMPANYWEEK.LNGWEEKNUMBER "
                    AddSubreportWhereSQL = True

                Case Else

            End Select

        End With
        ' This check runs after every branch, Case Else included. When ContinueSubReport returns
        ' False, code 16 is added on top of any codes already applied and the result becomes True.
        If ContinueSubReport(vstrSubReportName) = False Then
            BuildWhereSQL(rstrWhere, "16", vstrSQl)
            AddSubreportWhereSQL = True
        End If

        Exit Function

PROC_ERR:
        With Err
            ' Only errors whose source is this assembly get the procedure name as source. Errors
            ' from other components keep their own source when raised again with the same number
            ' and description.
            If .Source = My.Application.Info.AssemblyName Then .Source = "modSQL.AddSubreportWhereSQL"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


End Module
