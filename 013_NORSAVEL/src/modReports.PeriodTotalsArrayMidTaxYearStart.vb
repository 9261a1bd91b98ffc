' Builds the per-month totals for the P32 report and writes one 22-slot array per month into
' mvarPeriodTotals. For each month it adds weekly amounts from the mcolWeekly collections to the
' monthly figures in the mdblMonthly arrays, then recalculates SSP. It can also rewrite the
' Employment Allowance and Sub Contractor figures stored in the company's EOYTotal records. The
' allowance work keeps state across months, in the amended flag and the accumulated allowance, so
' months must be processed in ascending order within one call. PrintDataPassThrough is separate:
' it counts its own calls in mlngFormatPassthrough and reports when that count passes a threshold
' set by how many months the report covers.
Option Strict Off
Option Explicit On

Imports ADODB
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports VELRERIX
Imports VELRERIX.clsQTACBL
Partial Module modReports
	
    ''' <summary>
    ''' Returns False straight away when the month range is out of bounds. Otherwise it returns
    ''' whatever pblnOK last held, which is the result of the most recent entity select or update
    ''' call, not a combined success flag. Any runtime error is raised again to the caller.
    ''' </summary>
    Private Function PopulatePeriodTotalsArrayWithMidTaxYearStart(ByVal vlngMonthlyTaxperiodStart As Integer, ByVal vlngMonthlyTaxperiodEnd As Integer, ByVal vlngPKCompany As Integer) As Boolean

        'This Function sets an array with all of the totals for the QFPS records Id, Fc, Sc, Sb that will appear
        'on the P32 report, in a month by month format.

        Dim pblnOK As Boolean

        Dim pblnOKToProcessCT As Boolean

        ' Set once a month's stored allowance was non-zero and had to be rewritten. After that,
        ' later months in this call have their allowance zeroed, and the closing message is shown.
        Dim pblnAllowanceAmended As Boolean

        Dim pblnIgnoreAllowanceChange As Boolean

        Dim pblnSetTooAllowanceAmount As Boolean

        Dim pblnPartTimeLeaver As Boolean

        Dim pblnEnProc As Boolean

        Dim pcolCompanys As clsCompanys

        Dim pcolCTUnadjustedCompanys As clsCompanys

        Dim pstrMessage As String

        ' Never reset inside the month loop, so the first month that finds stored allowances makes
        ' it non-zero and skips the recalculation queries for every later month.
        Dim pcurAllowance As Double

        Dim pblnSetSMT As Boolean

        ' Zeroed at the start of every month, so the comparisons against 2000 inside a month
        ' always start from nothing carried over from earlier months.
        Dim pcurRunAllowance As Double

        Dim pcurSubContractor As Double

        Dim pcurTotalTax As Double
        Dim pcurTotalEECT As Double
        Dim pcurTaxTotal As Double
        Dim pcurNIEEandER As Double
        Dim pcurNERTx As Double
        Dim pcurSTTotal As Double
        Dim pcurClawBack As Double

        Dim pcurTotalER As Double
        Dim pcurTotalEE As Double
        Dim pcurTax As Double

        Dim plngSSPTotal As Double
        Dim plngSPPTotal As Double
        Dim plngStuLonDednTotal As Double

        Dim pcurSMT As Double

        Dim pColEOTT As New clsEoytotals

        Dim pcolCTUnadjustedEOTT As New clsEoytotals

        ' Slots 1 to 22 hold the month's figures, and slot 0 is not used. For example, 1 is income
        ' tax, 2 is student loan, 4 is gross NI, 5 is SSP, 8 is the NI rebate, 16 is sub
        ' contractor and 21/22 are employer NI and its rebate.
        Dim pMonthPeriodTotal(22) As Double

        Dim pdblRunEMPALLTotals(12) As Double

        Dim pdblRunErrRebTotals(12) As Double

        Dim pcurNIERTotal As Double

        Dim pcurRunNIERTotal As Double

        Dim pcurNIEROverEMPALLTotal As Double

        Dim pcurNIErRebateTotal As Double

        Dim plngTaxPeriodStart As Integer

        Dim plngTrackTaxPeriod As Integer

        Dim plngWeekStart As Integer

        Dim plngWeekEnd As Integer

        Dim plngx As Integer

        Dim plngMonthPeriod As Integer

        Dim plngEndMonth As Integer

        Dim plngLoopMonth As Integer

        Dim plngLoopSet() As Integer

        Dim pclsWeeklyPeriod As clsTaxWeekPeriod

        Dim pclsWeeks() As clsTaxWeekPeriod

        Dim pdataSSP As ADODB.Recordset

        Dim pstrCompanyName As String

        Dim pfrmYesToAll As frmYesToAll

        Dim pdatTempRS As ADODB.Recordset

        Dim pstrTempSQL As String

        Dim pblnOKToUpdateNextPeriod As Boolean

        Dim plngTempMonthPeriod As Integer
        Dim plngTempTaxWeek As Integer

        pdataSSP = New ADODB.Recordset

        pclsWeeklyPeriod = New clsTaxWeekPeriod

        pstrCompanyName = ""

        pcurRunAllowance = 0

        pblnEnProc = False

        pcurAllowance = 0
        pcurSMT = 0
        pcurTax = 0
        pcurTotalEE = 0
        pcurTotalER = 0

        pcurNIErRebateTotal = 0
        pcurNIERTotal = 0
        pcurNIEROverEMPALLTotal = 0
        plngSSPTotal = 0
        plngSPPTotal = 0
        plngStuLonDednTotal = 0
        pcurNIEEandER = 0
        pcurNERTx = 0
        pcurSTTotal = 0
        pcurClawBack = 0

        PopulatePeriodTotalsArrayWithMidTaxYearStart = False

        On Error GoTo L0

        pblnOK = True

        ' A start below 1 or an end above 12 leaves mvarPeriodTotals untouched. A start greater
        ' than the end passes this check, runs no months and returns True.
        If vlngMonthlyTaxperiodStart < 1 Then
            pblnOK = False
        End If

        If vlngMonthlyTaxperiodEnd > 12 Then
            pblnOK = False
        End If

        If pblnOK = False Then
            Exit Function
        End If

        'Get the current SSP rate.
        GetSSPRates(plngEndMonth, plngMonthPeriod)

        For plngLoopMonth = vlngMonthlyTaxperiodStart To vlngMonthlyTaxperiodEnd

            ' The array is reused for every month, so each slot must be cleared before
            ' accumulating. Slots 17 and 18 are cleared but nothing in this function fills them.
            pcurRunAllowance = 0
            pMonthPeriodTotal(1) = 0
            pMonthPeriodTotal(2) = 0
            pMonthPeriodTotal(3) = 0
            pMonthPeriodTotal(4) = 0
            pMonthPeriodTotal(21) = 0
            pMonthPeriodTotal(5) = 0
            pMonthPeriodTotal(6) = 0
            pMonthPeriodTotal(7) = 0
            pMonthPeriodTotal(8) = 0
            pMonthPeriodTotal(22) = 0
            pMonthPeriodTotal(9) = 0
            pMonthPeriodTotal(10) = 0
            pMonthPeriodTotal(11) = 0
            pMonthPeriodTotal(12) = 0
            pMonthPeriodTotal(13) = 0
            pMonthPeriodTotal(14) = 0
            pMonthPeriodTotal(15) = 0
            pMonthPeriodTotal(16) = 0
            pMonthPeriodTotal(17) = 0
            pMonthPeriodTotal(18) = 0
            pMonthPeriodTotal(19) = 0
            pMonthPeriodTotal(20) = 0

            ReDim plngLoopSet(0)
            ' Supplies the first and last index into the weekly collections for this tax month.
            ReturnCollectionIndexForTaxMonth(plngLoopMonth, plngWeekStart, plngWeekEnd)

            'Get the totals for the month 
            For plngx = plngWeekStart To plngWeekEnd
                ' A week with no entry is skipped, so a missing week adds nothing rather than
                ' raising an error.
                If mcolWeeklyIncTx.Item(plngx) Is Nothing = False Then
                    pMonthPeriodTotal(1) += mcolWeeklyIncTx.Item(plngx).Amount
                End If

                If mcolWeeklyStudl.Item(plngx) Is Nothing = False Then
                    pMonthPeriodTotal(2) += mcolWeeklyStudl.Item(plngx).Amount
                End If

                If mcolWeeklyGrsNI.Item(plngx) Is Nothing = False Then
                    pMonthPeriodTotal(4) += mcolWeeklyGrsNI.Item(plngx).Amount
                End If

                If mcolWeeklyNIER.Item(plngx) Is Nothing = False Then
                    pMonthPeriodTotal(21) += mcolWeeklyNIER.Item(plngx).Amount
                End If

                If mcolWeeklySSP.Item(plngx) Is Nothing = False Then
                    pMonthPeriodTotal(5) += mcolWeeklySSP.Item(plngx).Amount
                End If

                If mcolWeeklySMPRe.Item(plngx) Is Nothing = False Then
                    pMonthPeriodTotal(10) += mcolWeeklySMPRe.Item(plngx).Amount
                End If

                If mcolWeeklySAPRe.Item(plngx) Is Nothing = False Then
                    pMonthPeriodTotal(14) += mcolWeeklySAPRe.Item(plngx).Amount
                End If

                If mcolWeeklyOSPPRe.Item(plngx) Is Nothing = False Then
                    pMonthPeriodTotal(12) += mcolWeeklyOSPPRe.Item(plngx).Amount
                End If

                If mcolWeeklyShPLRe.Item(plngx) Is Nothing = False Then
                    pMonthPeriodTotal(19) += mcolWeeklyShPLRe.Item(plngx).Amount
                End If

                If mcolWeeklySMPSAPSPPRe.Item(plngx) Is Nothing = False Then
                    pMonthPeriodTotal(6) += mcolWeeklySMPSAPSPPRe.Item(plngx).Amount
                End If

                If mcolWeeklySMPCo.Item(plngx) Is Nothing = False Then
                    pMonthPeriodTotal(11) += mcolWeeklySMPCo.Item(plngx).Amount
                End If

                If mcolWeeklySAPCo.Item(plngx) Is Nothing = False Then
                    pMonthPeriodTotal(15) += mcolWeeklySAPCo.Item(plngx).Amount
                End If

                If mcolWeeklyOSPPCo.Item(plngx) Is Nothing = False Then
                    pMonthPeriodTotal(13) += mcolWeeklyOSPPCo.Item(plngx).Amount
                End If

                If mcolWeeklyShPLCo.Item(plngx) Is Nothing = False Then
                    pMonthPeriodTotal(20) += mcolWeeklyShPLCo.Item(plngx).Amount
                End If

                If mcolWeeklySMPSAPSPPCo.Item(plngx) Is Nothing = False Then
                    pMonthPeriodTotal(7) += mcolWeeklySMPSAPSPPCo.Item(plngx).Amount
                End If
         
                If mcolWeeklyNIReb.Item(plngx) Is Nothing = False Then
                    pMonthPeriodTotal(8) += mcolWeeklyNIReb.Item(plngx).Amount
                End If

                If mcolWeeklyNIERReb.Item(plngx) Is Nothing = False Then
                    pMonthPeriodTotal(22) += mcolWeeklyNIERReb.Item(plngx).Amount
                End If

                If mcolWeeklyNIDedTotal.Item(plngx) Is Nothing = False Then
                    pMonthPeriodTotal(9) += mcolWeeklyNIDedTotal.Item(plngx).Amount
                End If

                ' Sub Contractor
                If mcolWeeklySubContractor.Item(plngx) Is Nothing = False Then
                    ' This slot is assigned here rather than added to, so only the last week that
                    ' has an entry counts.
                    pMonthPeriodTotal(16) = mdblMonthlySubContractor(plngLoopMonth) + mcolWeeklySubContractor.Item(plngx).Amount
                End If
            Next plngx

            ' Monthly-paid amounts are added on top of the weekly sums, which gives the combined
            ' total for the month.
            pMonthPeriodTotal(1) = pMonthPeriodTotal(1) + mdblMonthlyIncTx(plngLoopMonth)
            pMonthPeriodTotal(2) = pMonthPeriodTotal(2) + mdblMonthlyStudl(plngLoopMonth)
            pMonthPeriodTotal(3) = pMonthPeriodTotal(3) + mdblMonthlyTaxCR(plngLoopMonth)
            pMonthPeriodTotal(4) = pMonthPeriodTotal(4) + mdblMonthlyGrsNI(plngLoopMonth)
            pMonthPeriodTotal(21) = pMonthPeriodTotal(21) + mdblMonthlyNIER(plngLoopMonth)
            pMonthPeriodTotal(5) = pMonthPeriodTotal(5) + mdblMonthlySSP(plngLoopMonth)
            pMonthPeriodTotal(6) = pMonthPeriodTotal(6) + mdblMonthlySMPSAPSPPRe(plngLoopMonth)
            pMonthPeriodTotal(7) = pMonthPeriodTotal(7) + mdblMonthlySMPSAPSPPCo(plngLoopMonth)
           
            pMonthPeriodTotal(8) = pMonthPeriodTotal(8) + mdblMonthlyNIReb(plngLoopMonth)
            pMonthPeriodTotal(22) = pMonthPeriodTotal(22) + mdblMonthlyNIERReb(plngLoopMonth)
            pMonthPeriodTotal(9) = pMonthPeriodTotal(9) + mdblMonthlyNIDedTotal(plngLoopMonth)

            pMonthPeriodTotal(10) = pMonthPeriodTotal(10) + mdblMonthlySMPRe(plngLoopMonth)
            pMonthPeriodTotal(11) = pMonthPeriodTotal(11) + mdblMonthlySMPCo(plngLoopMonth)
            pMonthPeriodTotal(12) = pMonthPeriodTotal(12) + mdblMonthlyOSPPRe(plngLoopMonth)
            pMonthPeriodTotal(13) = pMonthPeriodTotal(13) + mdblMonthlyOSPPCo(plngLoopMonth)

            pMonthPeriodTotal(14) = pMonthPeriodTotal(14) + mdblMonthlySAPRe(plngLoopMonth)
            pMonthPeriodTotal(15) = pMonthPeriodTotal(15) + mdblMonthlySAPCo(plngLoopMonth)

            pMonthPeriodTotal(19) = pMonthPeriodTotal(19) + mdblMonthlySHPLRe(plngLoopMonth)
            pMonthPeriodTotal(20) = pMonthPeriodTotal(20) + mdblMonthlySHPLCo(plngLoopMonth)

            ' SSP is recalculated from gross NI less the NI rebate (slot 4 minus slot 8). It is
            ' passed the accumulated SSP and replaces it.
            pMonthPeriodTotal(5) = CalculateSSP(pMonthPeriodTotal(4) - pMonthPeriodTotal(8), pMonthPeriodTotal(5), plngEndMonth, plngMonthPeriod)

            ' Replaces whatever the week loop put in slot 16, so only the monthly figure reaches
            ' the sub contractor block further down.
            pMonthPeriodTotal(16) = mdblMonthlySubContractor(plngLoopMonth)

            ' The whole allowance and sub contractor section is skipped while the end-of-year form
            ' is running.
            If gobjGlobalData.EOYTotalForm = False Then
                'Dont calculate employment allowance here if the EOY calculation function is running.
                If gobjGlobalData.ExcludeCTCode = True Then

                    pcolCompanys = New clsCompanys

                    ' The company loaded here supplies the name used in the sub contractor prompt.
                    pblnOK = gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, pcolCompanys)

                    ' Once an earlier month has been amended, this month's stored allowance is
                    ' zeroed before being recalculated.
                    If pblnAllowanceAmended = True Then
                        'Set CT balance to £0.00.
                        If gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(vlngPKCompany, plngLoopMonth, pColEOTT) = True Then


                            pColEOTT(1).EmploymentAllowance = 0
                            pblnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", pColEOTT(1))
                        End If
                    End If

                    pcolCTUnadjustedCompanys = New clsCompanys

                    If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, pcolCTUnadjustedCompanys) = True Then
                        ' Only a company whose EmploymentAllowance setting equals 2 gets the
                        ' allowance recalculated. Any other value only zeroes the allowance when
                        ' an amendment has already happened.
                        If pcolCTUnadjustedCompanys(1).EmploymentAllowance = 2 Then

                            ' When the report starts after month 1, the allowance may need
                            ' rebuilding from the pay records.
                            If gObjReportValues.TaxPeriodStart > 1 Then

                                pcolCTUnadjustedEOTT = New clsEoytotals

                                If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", vlngPKCompany, pcolCTUnadjustedEOTT, "") = True Then

                                    ' Sums the allowance stored on every EOYTotal of the company,
                                    ' across all months.
                                    For plngx = 1 To pcolCTUnadjustedEOTT.Count
                                        pcurAllowance = pcurAllowance + pcolCTUnadjustedEOTT(plngx).EmploymentAllowance
                                    Next plngx
                                End If


                                ' Recalculation from pay records happens only when no allowance
                                ' has been stored anywhere yet.
                                If pcurAllowance = 0 Then

                                    ' Employer NI net of rebate from month 1 to the report's end
                                    ' month, excluding pay status 4. This is the amount the
                                    ' allowance can offset.
                                    pstrTempSQL = "SELECT SUM(tblPayNI.dblNIER) AS dblNIERTotal " & _
                                                  ",SUM(tblPayNI.dblNIErRebate) AS dblNIErRebateTotal " & _
                                                  " FROM tblCompany INNER JOIN tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany " & _
                                                  "INNER JOIN tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee " & _
                                                  "INNER JOIN tblPayNI ON tblPay.lngPKPay = tblPayNI.lngFKPay " & _
                                                  "WHERE tblCompany.LNGPKCOMPANY = " & vlngPKCompany & _
                                                  " AND TBLPAY.LNGPAYSTATUS <> 4 AND  TBLPAY.LNGTAXWM >=1 AND TBLPAY.LNGTAXWM <= " & gObjReportValues.TaxPeriodEnd

                                    pdatTempRS = New ADODB.Recordset

                                    If gobjVELRERIX.TorteTecSelectRecordset(pstrTempSQL, pdatTempRS, 1) = True Then

                                        If pdatTempRS.BOF And pdatTempRS.EOF Then
                                            'leave empty

                                        Else
                                            pdatTempRS.MoveFirst()

                                            ' If either sum is DBNull, the result depends on the
                                            ' late-bound subtraction.
                                            pcurNIERTotal = pdatTempRS.Fields("dblNIERTotal").Value - pdatTempRS.Fields("dblNIErRebateTotal").Value

                                        End If

                                    End If

                                    ' Tax, student loan, employee NI and employer NI for the
                                    ' report's own period range only, excluding pay status 4.
                                    pstrTempSQL = "SELECT SUM(tblPayNI.dblNIEe) AS dblNIEeTotal" & _
                                                  ", SUM(tblPayNI.dblNIER) AS dblNIERTotal" & _
                                                  ", SUM(tblPay.dblTax) AS dblTaxTotal" & _
                                                  ", SUM(tblPay.dblSLoanDedn) AS dblSLoanDednTotal " & _
                                                  " FROM tblCompany INNER JOIN tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany " & _
                                                  "INNER JOIN tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee " & _
                                                  "INNER JOIN tblPayNI ON tblPay.lngPKPay = tblPayNI.lngFKPay " & _
                                                  "WHERE tblCompany.LNGPKCOMPANY = " & vlngPKCompany & _
                                                  " AND TBLPAY.LNGPAYSTATUS <> 4 AND  TBLPAY.LNGTAXWM >= " & gObjReportValues.TaxPeriodStart & _
                                                  " AND TBLPAY.LNGTAXWM <= " & gObjReportValues.TaxPeriodEnd

                                    pdatTempRS = New ADODB.Recordset

                                    If gobjVELRERIX.TorteTecSelectRecordset(pstrTempSQL, pdatTempRS, 1) = True Then

                                        If pdatTempRS.BOF And pdatTempRS.EOF Then
                                            'leave empty

                                        Else
                                            pdatTempRS.MoveFirst()

                                            pcurSTTotal = pdatTempRS.Fields("dblTaxTotal").Value
                                            pcurClawBack = pdatTempRS.Fields("dblSLoanDednTotal").Value
                                            pcurTotalEE = pdatTempRS.Fields("dblNIEeTotal").Value
                                            pcurTotalER = pdatTempRS.Fields("dblNIErTotal").Value


                                        End If


                                    End If

                                    ' Tells the in-range month logic below to use the capped
                                    ' figure instead of the 2000 top-up rule.
                                    pblnEnProc = True

                                    ' Caps the allowance at 2000. For example, employer NI of 2500
                                    ' gives 2000, and 1200 stays 1200.
                                    If pcurNIERTotal >= 2000 Then
                                        pcurNIEROverEMPALLTotal = 2000
                                    Else
                                        pcurNIEROverEMPALLTotal = pcurNIERTotal
                                    End If

                                    ' pcurNERTx is never set, so it adds 0 here.
                                    pcurNIEEandER = pcurSTTotal + pcurClawBack + (pcurTotalEE + pcurTotalER + pcurNERTx)

                                    ' The allowance cannot exceed the liability. For example, a
                                    ' 2000 cap against 1500 of liabilities sets pcurSMT to 500 and
                                    ' lowers the allowance to 1500.
                                    If pcurNIEROverEMPALLTotal > pcurNIEEandER Then
                                        pcurSMT = pcurNIEROverEMPALLTotal - pcurNIEEandER

                                        plngTempMonthPeriod = gObjReportValues.TaxPeriodEnd + 1

                                        If plngTempMonthPeriod > 12 Then
                                            plngTempMonthPeriod = 12
                                        End If

                                        pcurNIEROverEMPALLTotal = pcurNIEEandER

                                    End If

                                End If

                            End If

                            ' Only months inside the report's range have their stored allowance
                            ' checked and possibly rewritten.
                            If plngLoopMonth <= gObjReportValues.TaxPeriodEnd And plngLoopMonth >= gObjReportValues.TaxPeriodStart Then

                                pColEOTT = New clsEoytotals

                                If gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(vlngPKCompany, plngLoopMonth, pColEOTT) = True Then

                                    ' A stored allowance of zero counts as unset. Overwriting it
                                    ' does not mark the period as amended.
                                    If pColEOTT(1).EmploymentAllowance = 0 Then
                                        pblnOKToProcessCT = True
                                    Else
                                        pblnOKToProcessCT = False
                                    End If

                                    ' Figures are compared as formatted currency strings, so
                                    ' differences smaller than the display precision are ignored.
                                    If FormatString(pColEOTT(1).EmploymentAllowance, mstr_CURRENCY_FORMAT) = FormatString(2000 - pcurRunAllowance, mstr_CURRENCY_FORMAT) And Not FormatString(pColEOTT(1).EmploymentAllowance, mstr_CURRENCY_FORMAT) = 2000 Then
                                        pcurRunAllowance = FormatString(pcurRunAllowance + pColEOTT(1).EmploymentAllowance, mstr_CURRENCY_FORMAT)
                                    Else   'rebates changed in this tax month
                                        ' When the month's net employer NI (slot 21 minus slot 22)
                                        ' matches the stored allowance, the stored value is kept
                                        ' and only the running figure grows.
                                        If FormatString(pMonthPeriodTotal(21) - pMonthPeriodTotal(22), mstr_CURRENCY_FORMAT) <> FormatString(pColEOTT(1).EmploymentAllowance, mstr_CURRENCY_FORMAT) Then
                                            If pblnEnProc = True Then
                                                ' With the recalculated figure available, it is
                                                ' written directly. For example, 2500 of employer NI
                                                ' against 1500 of liabilities stores 1500.
                                                pColEOTT(1).EmploymentAllowance = FormatString(pcurNIEROverEMPALLTotal, mstr_CURRENCY_FORMAT)
                                                pcurRunAllowance = pcurNIEROverEMPALLTotal
                                            Else

                                                ' Here the month's net employer NI is stored and
                                                ' added to the running figure.
                                                If pcurRunAllowance >= 2000 Then
                                                    pColEOTT(1).EmploymentAllowance = FormatString(pMonthPeriodTotal(21) - pMonthPeriodTotal(22), mstr_CURRENCY_FORMAT)
                                                    pcurRunAllowance = CDbl(FormatString(pcurRunAllowance, mstr_CURRENCY_FORMAT)) + CDbl(FormatString(pMonthPeriodTotal(21) - pMonthPeriodTotal(22), mstr_CURRENCY_FORMAT))
                                                Else
                                                    If pcurRunAllowance >= 2000 Then
                                                        pColEOTT(1).EmploymentAllowance = 0
                                                    Else
                                                        ' Stores whatever remains of 2000. For example, with
                                                        ' the running figure at 0 this stores 2000 and sets
                                                        ' the running figure to 2000.
                                                        pColEOTT(1).EmploymentAllowance = FormatString(2000 - pcurRunAllowance, mstr_CURRENCY_FORMAT)
                                                        pcurRunAllowance = 2000
                                                    End If

                                                End If
                                            End If

                                            ' Records the first month whose existing non-zero
                                            ' allowance changed. Despite the variable's name, this
                                            ' is the period number shown in the closing message.
                                            If pblnAllowanceAmended = False And pblnOKToProcessCT = False Then
                                                pstrCompanyName = CStr(plngLoopMonth)
                                            End If

                                            ' Overwriting a non-zero allowance means later periods
                                            ' are stale, so the amended flag is set for the rest
                                            ' of the loop and for the clean-up after it.
                                            If pblnOKToProcessCT = False Then
                                                pblnAllowanceAmended = True
                                            End If

                                            pblnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", pColEOTT(1))
                                        Else
                                            pcurRunAllowance = FormatString(pcurRunAllowance + pMonthPeriodTotal(21) - pMonthPeriodTotal(22), mstr_CURRENCY_FORMAT)
                                        End If
                                    End If
                                End If
                            Else

                                ' Months before the report's start only contribute their stored
                                ' allowance to the running figure and are never rewritten.
                                If plngLoopMonth < gObjReportValues.TaxPeriodStart Then

                                    If gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(vlngPKCompany, plngLoopMonth, pColEOTT) = True Then

                                        pcurRunAllowance = FormatString(pcurRunAllowance + pColEOTT(1).EmploymentAllowance, mstr_CURRENCY_FORMAT)

                                    End If

                                End If

                            End If
                        Else
                            ' The company is not on the recalculated allowance setting, so an
                            ' earlier amendment just clears this month's allowance.
                            If pblnAllowanceAmended = True Then

                                If gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(vlngPKCompany, plngLoopMonth, pColEOTT) = True Then

                                    pColEOTT(1).EmploymentAllowance = 0
                                    pblnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", pColEOTT(1))
                                End If
                            End If
                        End If
                    End If
                End If


                ' CT600s Sub Contractor Tax
                If pMonthPeriodTotal(16) <> 0 And plngLoopMonth <= gObjReportValues.TaxPeriodEnd And plngLoopMonth >= gObjReportValues.TaxPeriodStart Then

                    pColEOTT = New clsEoytotals

                    pcurSubContractor = pcurSubContractor + pMonthPeriodTotal(16)

                    ' VB's And does not short-circuit, so the EOYTotal for the end month is
                    ' fetched for every qualifying month, even though only the end month goes
                    ' further.
                    If gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(vlngPKCompany, gObjReportValues.TaxPeriodEnd, pColEOTT) = True And plngLoopMonth = gObjReportValues.TaxPeriodEnd Then

                        ' The month equals the end month only once per call, so the user is asked
                        ' at most once. The Yes to All and No to All flags only affect the
                        ' branches within this call.
                        If pblnSetSMT = True Then
                            pblnSetTooAllowanceAmount = True
                        ElseIf pblnIgnoreAllowanceChange = True Then
                            pblnSetTooAllowanceAmount = False
                        ElseIf pColEOTT(1).SubContractorPayments <> 0 And Not FormatString(pColEOTT(1).SubContractorPayments, mstr_CURRENCY_FORMAT) = FormatString(pcurSubContractor, mstr_CURRENCY_FORMAT) Then
                            pfrmYesToAll = New frmYesToAll

                            ' A prompt appears only when a different non-zero amount is already
                            ' stored. A zero stored amount is overwritten without asking.
                            pstrMessage = "The current Sub Contractor Tax for Company " & vbNewLine & pcolCompanys(1).CompanyName & " in this period is  £" & FormatString(pColEOTT(1).SubContractorPayments, mstr_CURRENCY_FORMAT) & vbNewLine & vbNewLine & _
                                 "Do you want to overwrite it with £" & FormatString(pcurSubContractor, mstr_CURRENCY_FORMAT) & " ?"

                            pfrmYesToAll.lblCaption.Text = pstrMessage

                            pfrmYesToAll.ShowDialog()
                            pfrmYesToAll = Nothing

                            ' Yes and Yes to All both allow the overwrite. No and No to All both
                            ' keep the stored value.
                            Select Case gobjGlobalData.YesNo
                                Case qgYesNo.qgYes
                                    pblnSetTooAllowanceAmount = True
                                Case qgYesNo.qgYesToAll
                                    pblnSetTooAllowanceAmount = True
                                    pblnSetSMT = True
                                Case qgYesNo.qgNoToAll
                                    pblnSetTooAllowanceAmount = False
                                    pblnIgnoreAllowanceChange = True
                                Case qgYesNo.qgNo
                                    pblnSetTooAllowanceAmount = False
                            End Select
                        Else
                            pblnSetTooAllowanceAmount = True
                        End If

                        If pblnSetTooAllowanceAmount = True Then
                            pColEOTT(1).SubContractorPayments = pcurSubContractor
                        End If


                        If pblnSetTooAllowanceAmount = True Then
                            pblnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", pColEOTT(1))
                        End If

                    End If


                End If
            End If

            ' SSP is folded into slot 9 only after all other calculations that read slot 5 have
            ' run.
            pMonthPeriodTotal(9) = pMonthPeriodTotal(9) + pMonthPeriodTotal(5)

            ' Stores a copy, so clearing and refilling pMonthPeriodTotal for the next month does
            ' not alter the saved month.
            mvarPeriodTotals(plngLoopMonth) = VB6.CopyArray(pMonthPeriodTotal)

        Next plngLoopMonth

        ' Runs after all months, so the message names only the first amended period.
        If pblnAllowanceAmended = True Then
            DisplayInformationMessage("The Employment Allowance has changed in period " & pstrCompanyName & " for company " & pcolCTUnadjustedCompanys.Item(1).CompanyName & ", you will need to rerun the P32 report for the following periods.")

            ' After the For loop, plngLoopMonth is one past the last month. For example, an end
            ' month of 9 clears months 10 to 12, and an end month of 12 clears nothing.
            For plngTempTaxWeek = plngLoopMonth To 12
                If gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(vlngPKCompany, plngTempTaxWeek, pColEOTT) = True Then

                    pColEOTT(1).EmploymentAllowance = 0
                    pblnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", pColEOTT(1))
                End If
            Next

        End If

        ' An update or select that fails earlier but is followed by a successful one still leaves
        ' True here.
        PopulatePeriodTotalsArrayWithMidTaxYearStart = pblnOK

        Exit Function

L0:
        ' Errors raised from this assembly get this routine's name as their source before being
        ' raised again. Errors from other sources keep their original source.
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modReports.PopulatePeriodTotalsArray"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        Exit Function


    End Function

    ''' <summary>
    ''' Returns True once the module-level call counter has passed a threshold set by how the
    ''' report's months compare with the page size. It also lowers mlngMonthCount by one at exact
    ''' threshold hits. Nothing here resets mlngFormatPassthrough, so each run must start it from a
    ''' known value.
    ''' </summary>
    Private Function PrintDataPassThrough(ByRef vlngMaxperPage As Integer) As Boolean

        Dim plngFormatPassthrough As Integer
        Dim pblnOK As Boolean
        Dim plngTotalMonth As Integer
        Dim plngMaxPageSize As Integer
        Dim plngStartMonthSpace As Integer
        Dim pblnDoublePass As Boolean
        Dim pblnSinglePass As Boolean
          
        On Error GoTo L0

        pblnOK = False

        ' Number of months in the report, inclusive. For example, periods 4 to 12 give 9.
        plngTotalMonth = gObjReportValues.TaxPeriodEnd + 1 - gObjReportValues.TaxPeriodStart

        ' With more than two pages of months, the offset is 5. With more than one page it is 3.
        ' Otherwise the page size is the month count itself.
        If plngTotalMonth > vlngMaxperPage * 2 Then
            plngStartMonthSpace = 5
            pblnDoublePass = True
            plngMaxPageSize = vlngMaxperPage
        Else
            If plngTotalMonth > vlngMaxperPage Then
                plngStartMonthSpace = 3
                pblnSinglePass = True
                plngMaxPageSize = vlngMaxperPage
            Else
                plngMaxPageSize = plngTotalMonth
            End If
        End If


        ' Each call counts as one pass, so the result depends on how many times this has been
        ' called.
        mlngFormatPassthrough = mlngFormatPassthrough + 1

        ' For the double-page case, reaching twice the months plus 5 returns True. It lowers the
        ' month count only on the exact hit. For example, 12 months with 5 per page hits this at
        ' 29.
        If pblnDoublePass = True And mlngFormatPassthrough >= (plngTotalMonth * 2) + plngStartMonthSpace Then

            If mlngFormatPassthrough = (plngTotalMonth * 2) + plngStartMonthSpace Then
                mlngMonthCount = mlngMonthCount - 1
            End If

            pblnOK = True

        Else
            ' With 12 months and 5 per page, this lowers the month count once at 24.
            If pblnDoublePass = True And mlngFormatPassthrough >= (plngTotalMonth * 2) Then

                If mlngFormatPassthrough = (plngTotalMonth * 2) Then
                    mlngMonthCount = mlngMonthCount - 1
                End If

                pblnOK = True

            Else

                ' The double-page case already returns True from twice the months minus 5. For
                ' example, 12 months return True from call 19.
                If pblnDoublePass = True Then

                    If mlngFormatPassthrough >= (plngTotalMonth * 2) - plngStartMonthSpace Then

                        pblnOK = True

                    End If

                Else

                    ' For the single-page-overflow case, the threshold is twice the months plus 3.
                    ' For example, 8 months with 5 per page reach it at 19, which lowers the month
                    ' count once.
                    If pblnSinglePass = True And mlngFormatPassthrough >= (plngTotalMonth * 2) + plngStartMonthSpace Then

                        If mlngFormatPassthrough = (plngTotalMonth * 2) + plngStartMonthSpace Then
                            mlngMonthCount = mlngMonthCount - 1
                        End If

                        pblnOK = True

                    Else

                        ' The single-page-overflow case returns True from twice the months minus
                        ' 2. For example, 8 months return True from call 14.
                        If pblnSinglePass = True Then

                            If mlngFormatPassthrough >= (plngTotalMonth * 2) - 2 Then

                                pblnOK = True

                            End If

                        Else

                            ' When all months fit on one page, True starts after twice the month
                            ' count. For example, 4 months return True from call 9.
                            If mlngFormatPassthrough > plngMaxPageSize * 2 Then


                                pblnOK = True

                            End If

                        End If

                    End If

                End If



            End If

        End If

        ' False until a threshold is reached. Nothing ever returns to False unless the counter is
        ' reset elsewhere.
        PrintDataPassThrough = pblnOK

        Exit Function

L0:

        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modReports.PrintDataPassThrough"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        Exit Function


    End Function
  
End Module
