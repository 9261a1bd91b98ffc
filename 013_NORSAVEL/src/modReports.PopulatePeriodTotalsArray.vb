' Builds, for each tax month in the requested range, a 23-slot array of payroll totals (slot 0
' unused) and stores a copy of it per month in mvarPeriodTotals. Each slot is filled by adding the
' weekly amounts that fall in the month to the stored monthly amount, with each amount rounded to
' two decimals. The data layer then rewrites each month's end-of-year totals row. The employment
' allowance due and claimed is capped so the year's claims stay at or under 3000 and within the
' month's tax plus NI. The apprentice levy is recalculated, and for the report's end month the
' subcontractor figure is saved, with the user asked before a different stored value is
' overwritten. Flags and totals set in one month carry into later months, and a rewritten earlier
' claim ends with a message and clears the allowance for the months after the range.
Imports NORSAVEL.modEnums
Imports BRASAVEL
Imports VELRERIX
Imports Microsoft.VisualBasic.Compatibility

Partial Module modReports

#Region " Private Functions "


    ''' <summary>
    ''' Returns False straight away when the start period is below 1 or the end period above 12.
    ''' Otherwise it returns the last value assigned to blnOK, which each data-layer call
    ''' overwrites, so the result reflects the final select or update made. Months outside
    ''' gobjReportValues' TaxPeriodStart..TaxPeriodEnd are still summed but get fewer database
    ''' writes.
    ''' </summary>
    Private Function PopulatePeriodTotalsArray(ByVal vlngMonthlyTaxperiodStart As Integer, ByVal vlngMonthlyTaxperiodEnd As Integer, ByVal vlngPKCompany As Integer) As Boolean

        Dim blnOK As Boolean
        ' Set once a month whose stored allowance was non-zero gets a new claim written. It is
        ' never reset in this call, so it drives the zeroing at later steps and the closing
        ' message.
        Dim blnRemittanceFound As Boolean
        Dim blnSubContractorFound As Boolean
        ' This flag and blnYesToAll hold a No to All or Yes to All answer from the overwrite
        ' prompt; both are checked before any prompt is shown.
        Dim blnNoSubContractor As Boolean
        Dim blnYesToAll As Boolean
        Dim strAnswer As String
        Dim objCompany As VELRERIX.clsCompanys
        Dim objEACompany As VELRERIX.clsCompanys
        ' Running subcontractor total over the months in the report range; this sum, not one
        ' month's figure, is what gets written to the end month's row.
        Dim dblSubContractorTotal As Double
        Dim lngEndColIndex As Integer
        Dim lngStartColIndex As Integer
        Dim lngSSPLimit As Integer
        Dim lngSSPRate As Integer
        Dim lngI As Integer
        Dim lngJ As Integer
        Dim lngPreviousYearEndPeriod As Integer
        Dim dblPreviousEmpAllowanceDue As Double
        Dim lngTaxYear As Integer
        Dim blnPreviousTaxYearFound As Boolean
        Dim dblThisClaimValue As Double
        Dim dblExpectedToBeClaimedThisYear As Double
        Dim dblRemainingAvailableEA As Double
        Dim dblTempEmpAllowanceDue As Double
        Dim objEmploymentAllowance As VELRERIX.clsEoytotals
        Dim dblTempEmploymentAllowance As Double
        Dim dblRemainingEA As Double
        Dim dblCutOffBasedOnNIReps As Double
        ' Object to store monthly totals
        Dim vMonthTotals(22) As Double
        ' Object that stores the EOY totals for a company
        Dim objEOYTotals As New VELRERIX.clsEoytotals
        Dim vdblMonthlySMPSPPRe(12) As Double
        Dim vdblMonthlySMPSPPCo(12) As Double
        Dim lngFirstCollectionIndex As Integer
        Dim lngLastCollectionIndex As Integer
        Dim vntCollColKeys() As Integer
        Dim lngPeriodCount As Integer
        Dim lngCollIndex As Integer
        Dim objWeeklies As BRASAVEL.clsApprenticeLevy
        Dim objEOYTotal As VELRERIX.clsEOYTotal
        Dim objTaxWeekPeriod As clsTaxWeekPeriod
        Dim frmYesToAllInst As frmYesToAll
        Dim rsADO As New ADODB.Recordset
        objTaxWeekPeriod = New clsTaxWeekPeriod
        Dim strCaption As String
        Dim strPeriodMessage As String = ""
        Dim dblTotalCumEA As Double = 0.0#
        Dim objThrown As ErrObject
        Dim colMessages As System.Collections.Generic.List(Of BRASAVEL.clsBLLMessage)
        Dim lngTotalCheckValue As Long

        ' colMessages receives the messages from the apprentice levy calculation, and objWeeklies
        ' is the object that runs it.
        colMessages = New List(Of BRASAVEL.clsBLLMessage)
        objWeeklies = New BRASAVEL.clsApprenticeLevy

        ' Any runtime error from here jumps to PROC_ERR, which raises it again to the caller, so
        ' no later step runs after a failure.
        On Error GoTo PROC_ERR

        ' Assume OK to start with

        blnOK = True

        ' Confirm that no invalid tax periods have been passed
        If vlngMonthlyTaxperiodStart < 1 Then
            blnOK = False
        End If
        If vlngMonthlyTaxperiodEnd > 12 Then
            blnOK = False
        End If
        ' The function value has not been assigned at this point, so this exit returns False.
        If blnOK = False Then
            Exit Function
        End If

        ' SSP limit and rate are fetched once and reused by CalculateSSP for each month.
        Call GetSSPRates(lngSSPLimit, lngSSPRate)

        ' Each pass rebuilds vMonthTotals for month lngI. After its database work, it adds the
        ' recalculated SSP into the NI deductions slot (9) and stores a copy of the array, so
        ' reusing vMonthTotals on the next pass does not alter stored months. After the loop, lngI
        ' holds one more than the end period, which the closing cleanup relies on.
        For lngI = vlngMonthlyTaxperiodStart To vlngMonthlyTaxperiodEnd Step 1
            ' The cumulative claimed allowance restarts at zero each month and is rebuilt from
            ' earlier months' stored rows further down. Additions made to it late in one month
            ' therefore do not carry into the next.
            dblTotalCumEA = 0

            ' Zero out totals array
            vMonthTotals(1) = 0 ' Inc Tax
            vMonthTotals(2) = 0 '  SL
            vMonthTotals(3) = 0 '  CR
            vMonthTotals(4) = 0 ' Gross NI
            ' Slot 21 collects employer-rate NI and slot 22 its rebate; their difference is the
            ' allowance due used further down.
            vMonthTotals(21) = 0 ' Gross NI
            vMonthTotals(5) = 0 ' SSP
            vMonthTotals(6) = 0 ' SMP + SAP + SPP
            vMonthTotals(7) = 0 ' SMP + SAP + SPP
            vMonthTotals(8) = 0 ' NI Reb
            vMonthTotals(9) = 0 ' NI Ded
            vMonthTotals(22) = 0 ' NI Ded
            vMonthTotals(10) = 0 ' SMPRe
            vMonthTotals(11) = 0 ' SMPCo
            vMonthTotals(12) = 0 ' OSPPRe
            vMonthTotals(13) = 0 ' OSPPCo
            vMonthTotals(14) = 0 ' SAPRe
            vMonthTotals(15) = 0 ' SAPCo
            vMonthTotals(16) = 0 ' Sub Contractor
            vMonthTotals(17) = 0
            vMonthTotals(18) = 0
            vMonthTotals(19) = 0 ' SHPP Re
            vMonthTotals(20) = 0 ' SHPP Co

            ' Set default values for collection indexes
            ReDim vntCollColKeys(0)

            ' Set the first collection index for the month (if found)
            ReturnCollectionIndexForTaxMonth(lngI, lngFirstCollectionIndex, lngLastCollectionIndex)

            ' The first and last keys returned are the weekly entries belonging to this month; if
            ' the first is greater than the last, the body does not run and only the monthly
            ' figures count.
            For lngJ = lngFirstCollectionIndex To lngLastCollectionIndex

                ' Weekly collections are looked up by the key as a string, and entries that come
                ' back as Nothing are skipped. Each amount is rounded to two decimals before being
                ' added, so adding 1.234 twice gives 2.46 rather than 2.47.
                If mcolWeeklyIncTx(CStr(lngJ)) IsNot Nothing Then
                    vMonthTotals(1) = vMonthTotals(1) + CDbl(Format(mcolWeeklyIncTx(CStr(lngJ)).Amount, "0.00"))
                End If
                If mcolWeeklyStudl(CStr(lngJ)) IsNot Nothing Then
                    vMonthTotals(2) = vMonthTotals(2) + CDbl(Format(mcolWeeklyStudl(CStr(lngJ)).Amount, "0.00"))
                End If
                If mcolWeeklyGrsNI(CStr(lngJ)) IsNot Nothing Then
                    vMonthTotals(4) = vMonthTotals(4) + CDbl(Format(mcolWeeklyGrsNI(CStr(lngJ)).Amount, "0.00"))
                End If
                If mcolWeeklyNIER(CStr(lngJ)) IsNot Nothing Then
                    vMonthTotals(21) = vMonthTotals(21) + CDbl(Format(mcolWeeklyNIER(CStr(lngJ)).Amount, "0.00"))
                End If
                If mcolWeeklySSP(CStr(lngJ)) IsNot Nothing Then
                    vMonthTotals(5) = vMonthTotals(5) + CDbl(Format(mcolWeeklySSP(CStr(lngJ)).Amount, "0.00"))
                End If
                If mcolWeeklySMPRe(CStr(lngJ)) IsNot Nothing Then
                    vMonthTotals(10) = vMonthTotals(10) + CDbl(Format(mcolWeeklySMPRe(CStr(lngJ)).Amount, "0.00"))
                End If

                If mcolWeeklySAPRe(CStr(lngJ)) IsNot Nothing Then
                    vMonthTotals(14) = vMonthTotals(14) + CDbl(Format(mcolWeeklySAPRe(CStr(lngJ)).Amount, "0.00"))
                End If

                If mcolWeeklyOSPPRe(CStr(lngJ)) IsNot Nothing Then
                    vMonthTotals(12) = vMonthTotals(12) + CDbl(Format(mcolWeeklyOSPPRe(CStr(lngJ)).Amount, "0.00"))
                End If
                If mcolWeeklyShPLRe(CStr(lngJ)) IsNot Nothing Then
                    vMonthTotals(19) = vMonthTotals(19) + CDbl(Format(mcolWeeklyShPLRe(CStr(lngJ)).Amount, "0.00"))
                End If
                If mcolWeeklySMPSAPSPPRe(CStr(lngJ)) IsNot Nothing Then
                    vMonthTotals(6) = vMonthTotals(6) + CDbl(Format(mcolWeeklySMPSAPSPPRe(CStr(lngJ)).Amount, "0.00"))
                End If
                If mcolWeeklySMPCo(CStr(lngJ)) IsNot Nothing Then
                    vMonthTotals(11) = vMonthTotals(11) + CDbl(Format(mcolWeeklySMPCo(CStr(lngJ)).Amount, "0.00"))
                End If
                If mcolWeeklySAPCo(CStr(lngJ)) IsNot Nothing Then
                    vMonthTotals(15) = vMonthTotals(15) + CDbl(Format(mcolWeeklySAPCo(CStr(lngJ)).Amount, "0.00"))
                End If
                If mcolWeeklyOSPPCo(CStr(lngJ)) IsNot Nothing Then
                    vMonthTotals(13) = vMonthTotals(13) + CDbl(Format(mcolWeeklyOSPPCo(CStr(lngJ)).Amount, "0.00"))
                End If
                If mcolWeeklyShPLCo(CStr(lngJ)) IsNot Nothing Then
                    vMonthTotals(20) = vMonthTotals(20) + CDbl(Format(mcolWeeklyShPLCo(CStr(lngJ)).Amount, "0.00"))
                End If

                If mcolWeeklySMPSAPSPPCo(CStr(lngJ)) IsNot Nothing Then
                    vMonthTotals(7) = vMonthTotals(7) + CDbl(Format(mcolWeeklySMPSAPSPPCo(CStr(lngJ)).Amount, "0.00"))
                End If
                If mcolWeeklyNIReb(CStr(lngJ)) IsNot Nothing Then
                    vMonthTotals(8) = vMonthTotals(8) + CDbl(Format(mcolWeeklyNIReb(CStr(lngJ)).Amount, "0.00"))
                End If
                If mcolWeeklyNIERReb(CStr(lngJ)) IsNot Nothing Then
                    vMonthTotals(22) = vMonthTotals(22) + CDbl(Format(mcolWeeklyNIERReb(CStr(lngJ)).Amount, "0.00"))
                End If
                If mcolWeeklyNIDedTotal(CStr(lngJ)) IsNot Nothing Then
                    vMonthTotals(9) = vMonthTotals(9) + CDbl(Format(mcolWeeklyNIDedTotal(CStr(lngJ)).Amount, "0.00"))
                End If
                If mcolWeeklySubContractor(CStr(lngJ)) IsNot Nothing Then
                    vMonthTotals(16) = vMonthTotals(16) + CDbl(Format(mcolWeeklySubContractor(CStr(lngJ)).Amount, "0.00"))
                End If

                ' Will only get here if weekly values exist
            Next lngJ

            ' Monthly amounts are added on top of the weekly sums and rounded the same way; tax
            ' credit (slot 3) has only this monthly source. Slot 5 is then replaced by
            ' CalculateSSP's result, worked from gross NI less NI rebate (slot 4 minus slot 8),
            ' the summed SSP and the rates fetched before the loop.
            vMonthTotals(1) = vMonthTotals(1) + CDbl(Format(mdblMonthlyIncTx(lngI), "0.00"))
            ' Inc Tax
            vMonthTotals(2) = vMonthTotals(2) + CDbl(Format(mdblMonthlyStudl(lngI), "0.00"))
            ' SL 
            vMonthTotals(3) = vMonthTotals(3) + CDbl(Format(mdblMonthlyTaxCR(lngI), "0.00"))
            ' Tax CR
            vMonthTotals(4) = vMonthTotals(4) + CDbl(Format(mdblMonthlyGrsNI(lngI), "0.00"))
            ' Gross NI
            vMonthTotals(21) = vMonthTotals(21) + CDbl(Format(mdblMonthlyNIER(lngI), "0.00"))
            ' Gross NI Emp Rate
            vMonthTotals(5) = vMonthTotals(5) + CDbl(Format(mdblMonthlySSP(lngI), "0.00"))
            ' SSP
            vMonthTotals(6) = vMonthTotals(6) + CDbl(Format(mdblMonthlySMPSAPSPPRe(lngI), "0.00"))
            ' SMP + SAP + SPP
            vMonthTotals(7) = vMonthTotals(7) + CDbl(Format(mdblMonthlySMPSAPSPPCo(lngI), "0.00"))
            ' SMP + SAP + SPP
            vMonthTotals(8) = vMonthTotals(8) + CDbl(Format(mdblMonthlyNIReb(lngI), "0.00"))
            ' NI Reb
            vMonthTotals(22) = vMonthTotals(22) + CDbl(Format(mdblMonthlyNIERReb(lngI), "0.00"))
            ' NI ER Reb
            vMonthTotals(9) = vMonthTotals(9) + CDbl(Format(mdblMonthlyNIDedTotal(lngI), "0.00"))
            ' NI Ded Total
            vMonthTotals(10) = vMonthTotals(10) + CDbl(Format(mdblMonthlySMPRe(lngI), "0.00"))
            ' SMPRe
            vMonthTotals(11) = vMonthTotals(11) + CDbl(Format(mdblMonthlySMPCo(lngI), "0.00"))
            ' SMPCo
            vMonthTotals(12) = vMonthTotals(12) + CDbl(Format(mdblMonthlyOSPPRe(lngI), "0.00"))
            ' OSPPRe
            vMonthTotals(13) = vMonthTotals(13) + CDbl(Format(mdblMonthlyOSPPCo(lngI), "0.00"))
            ' OSPPCo
            vMonthTotals(14) = vMonthTotals(14) + CDbl(Format(mdblMonthlySAPRe(lngI), "0.00"))
            ' SAPRe
            vMonthTotals(15) = vMonthTotals(15) + CDbl(Format(mdblMonthlySAPCo(lngI), "0.00"))
            ' SAPCo
            vMonthTotals(19) = vMonthTotals(19) + CDbl(Format(mdblMonthlySHPLRe(lngI), "0.00"))
            ' SHPPRe
            vMonthTotals(20) = vMonthTotals(20) + CDbl(Format(mdblMonthlySHPLCo(lngI), "0.00"))
            ' SHPPCo
            vMonthTotals(5) = CalculateSSP(vMonthTotals(4) - vMonthTotals(8), vMonthTotals(5), lngSSPLimit, lngSSPRate)

            ' From here on, index 16 holds the weekly and monthly subcontractor figure for this period, and
            ' that value drives the subcontractor update further down.
            vMonthTotals(16) = vMonthTotals(16) + mdblMonthlySubContractor(lngI)


            ' The company and this month's totals are reloaded on each pass. objCompany feeds the
            ' submission-period check and the prompt text, and objEOYTotals(1) is the row loaded
            ' for month lngI.
            objCompany = New VELRERIX.clsCompanys

            blnOK = gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, objCompany)

            blnOK = gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(vlngPKCompany, lngI, objEOYTotals)

            'Code only applies to version 10
            If gobjGlobalData.CurrentConfiguration.CustomerTypeEnum = 101 Then
                ' Within the report range and only at the brought-forward month, the stored claim
                ' is replaced by employer NI less its rebate when the two differ. That value is
                ' capped at 3000, so 3500 less 200 gives 3300, which is saved as 3000.
                If lngI <= gobjReportValues.TaxPeriodEnd And lngI >= gobjReportValues.TaxPeriodStart Then
                    If (gobjGlobalData.CurrentCompany.EABroughtForwardPeriod = lngI) Then
                        objEmploymentAllowance = New VELRERIX.clsEoytotals
                        ' All of the company's totals rows are loaded so that both the
                        ' brought-forward month and the months before it can be rewritten.
                        If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", vlngPKCompany, objEmploymentAllowance) Then
                            If objEmploymentAllowance(gobjGlobalData.CurrentCompany.EABroughtForwardPeriod).EmploymentAllowance <> FormatString((vMonthTotals(21) - vMonthTotals(22)), mstr_CURRENCY_FORMAT) Then
                                ' Due is set to the same figure as the claim, so nothing of that
                                ' month is left unclaimed in the remaining-balance sum further
                                ' down.
                                objEmploymentAllowance(gobjGlobalData.CurrentCompany.EABroughtForwardPeriod).EmploymentAllowance = FormatString((vMonthTotals(21) - vMonthTotals(22)), mstr_CURRENCY_FORMAT)
                                objEmploymentAllowance(gobjGlobalData.CurrentCompany.EABroughtForwardPeriod).EmpAllowanceDue = FormatString((vMonthTotals(21) - vMonthTotals(22)), mstr_CURRENCY_FORMAT)
                                'Check to see if they have reached their max 3K limit if so set back to 3000
                                If objEmploymentAllowance(gobjGlobalData.CurrentCompany.EABroughtForwardPeriod).EmploymentAllowance >= 3000 Then
                                    objEmploymentAllowance(gobjGlobalData.CurrentCompany.EABroughtForwardPeriod).EmploymentAllowance = FormatString(3000, mstr_CURRENCY_FORMAT)
                                    objEmploymentAllowance(gobjGlobalData.CurrentCompany.EABroughtForwardPeriod).EmpAllowanceDue = FormatString(3000, mstr_CURRENCY_FORMAT)
                                End If
                                blnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEmploymentAllowance(gobjGlobalData.CurrentCompany.EABroughtForwardPeriod))
                                ' Reloading this month's row lets the steps below see the value
                                ' just saved.
                                blnOK = gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(vlngPKCompany, lngI, objEOYTotals)
                            End If


                            'If the EA B/F is a later period clear the EA reported in previous periods 
                            For Each objEOYTotal In objEmploymentAllowance.CollectionObj
                                If objEOYTotal.MonthNumber < gobjGlobalData.CurrentCompany.EABroughtForwardPeriod Then
                                    objEOYTotal.EmploymentAllowance = 0
                                    blnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotal)
                                End If
                            Next
                        End If

                    End If
                End If
            End If

            ' For a month in the report range, the allowance due is reset to this month's employer
            ' NI less rebate before the caps below trim it.
            If lngI <= gobjReportValues.TaxPeriodEnd And lngI >= gobjReportValues.TaxPeriodStart Then
                objEOYTotals(1).EmpAllowanceDue = FormatString(vMonthTotals(21) - vMonthTotals(22), mstr_CURRENCY_FORMAT)
                blnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotals(1))
            End If

            ' The apprentice levy and all of the allowance cap and claim logic below run only when
            ' ExcludeCTCode or QuarterlyTaxReportFirst is set.
            If gobjGlobalData.ExcludeCTCode Or gobjReportValues.QuarterlyTaxReportFirst Then
                If lngI <= gobjReportValues.TaxPeriodEnd And lngI >= gobjReportValues.TaxPeriodStart Then
                    ' A failed levy update shows only the first message returned, and processing
                    ' carries on.
                    If objWeeklies.CalculateAndUpdateApprenticeLevyByCompanyAndPeriod(vlngPKCompany, lngI, colMessages) = False Then
                        If colMessages.Count > 0 Then
                            DisplayWarningMessage(colMessages.Item(0).MessageDescription)
                        End If
                    End If
                End If

                ' Once a rewritten earlier claim has been found in a previous month, this month's
                ' claim is cleared before it is worked out again.
                If blnRemittanceFound = True Then
                    objEOYTotals(1).EmploymentAllowance = 0
                    blnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotals(1))
                End If

                ' The company is loaded into its own object; its BFEmpAllowance and
                ' EmploymentAllowance setting drive the caps and the claim branch below.
                objEACompany = New VELRERIX.clsCompanys

                ' If successfully retrieved the company...
                If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, objEACompany) Then

                    ' A fresh totals object is loaded so the row includes the updates made above.
                    objEOYTotals = New VELRERIX.clsEoytotals
                    If gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(vlngPKCompany, lngI, objEOYTotals) Then
                        If lngI <= gobjReportValues.TaxPeriodEnd And lngI >= gobjReportValues.TaxPeriodStart Then
                            objEOYTotals(1).EmpAllowanceDue = vMonthTotals(21) - vMonthTotals(22)
                            blnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotals(1))
                        End If
                        If gobjGlobalData.CurrentConfiguration.CustomerTypeEnum <> 101 Then
                            ' Outside customer type 101, a brought-forward allowance on the
                            ' company is applied as both due and claimed, for month 1 only.
                            If objEACompany(1).BFEmpAllowance > 0 And lngI = 1 Then
                                objEOYTotals(1).EmpAllowanceDue = objEACompany(1).BFEmpAllowance
                                objEOYTotals(1).EmploymentAllowance = objEACompany(1).BFEmpAllowance
                                blnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotals(1))
                            End If
                        End If
                    End If


                    ' Sums over all earlier months. dblRemainingEA collects due minus claimed, but
                    ' only while the brought-forward month is later than lngI or unset (0).
                    ' dblTotalCumEA collects the claimed amount of each earlier month. Example:
                    ' months 1 and 2 are due 500 and 400 and have claimed 500 and 0, with lngI at
                    ' 3 and no brought-forward month; remaining is 400 and cumulative is 500.
                    objEmploymentAllowance = New VELRERIX.clsEoytotals
                    dblRemainingEA = 0.0#

                    ' If we can retrieve EOY Totals...

                    If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", vlngPKCompany, objEmploymentAllowance) Then

                        ' loop through them all
                        For Each objEOYTotal In objEmploymentAllowance.CollectionObj

                            ' Total EmploymentAllowance in a prior month and any that are present after the EA B/F payroll month, if the months are after the current payroll month in the loop
                            If objEOYTotal.MonthNumber < lngI And (gobjGlobalData.CurrentCompany.EABroughtForwardPeriod > lngI Or gobjGlobalData.CurrentCompany.EABroughtForwardPeriod = 0) Then

                                dblRemainingEA = FormatString(dblRemainingEA + objEOYTotal.EmpAllowanceDue - objEOYTotal.EmploymentAllowance, mstr_CURRENCY_FORMAT)
                                dblTotalCumEA = dblTotalCumEA + objEOYTotal.EmploymentAllowance
                            Else
                                If objEOYTotal.MonthNumber < lngI Then
                                    dblTotalCumEA = dblTotalCumEA + objEOYTotal.EmploymentAllowance
                                End If
                            End If
                        Next

                    End If

                    ' Due is zeroed once 3000 has been claimed. It is also zeroed before the
                    ' brought-forward month for type 101, and up to and including that month for
                    ' other types. Otherwise due is trimmed so claimed plus due is at most 3000;
                    ' 2800 claimed and 500 due leaves 200.
                    If gobjGlobalData.CurrentConfiguration.CustomerTypeEnum = 101 And (dblTotalCumEA >= 3000 Or lngI < gobjGlobalData.CurrentCompany.EABroughtForwardPeriod) Then
                        objEOYTotals(1).EmpAllowanceDue = 0
                        blnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotals(1))
                    ElseIf gobjGlobalData.CurrentConfiguration.CustomerTypeEnum <> 101 And (dblTotalCumEA >= 3000 Or lngI <= gobjGlobalData.CurrentCompany.EABroughtForwardPeriod) Then
                        objEOYTotals(1).EmpAllowanceDue = 0
                        blnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotals(1))
                    Else
                        If (dblTotalCumEA + objEOYTotals(1).EmpAllowanceDue >= 3000) Then
                            objEOYTotals(1).EmpAllowanceDue = FormatString((3000 - dblTotalCumEA), mstr_CURRENCY_FORMAT)
                            blnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotals(1))
                        End If
                    End If


                    ' The claim step runs only when the company's EmploymentAllowance setting is
                    ' 2, this month is at or after EASetAndEPSSubmittedPeriod, and it is later
                    ' than the brought-forward month.
                    If objEACompany(1).EmploymentAllowance = 2 And lngI >= objCompany(1).EASetAndEPSSubmittedPeriod And gobjGlobalData.CurrentCompany.EABroughtForwardPeriod < lngI Then

                        If lngI <= gobjReportValues.TaxPeriodEnd And lngI >= gobjReportValues.TaxPeriodStart Then
                            ' Get the EOY totals object for this period
                            objEOYTotals = New VELRERIX.clsEoytotals

                            If gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(vlngPKCompany, lngI, objEOYTotals) Then

                                ' blnPreviousTaxYearFound is True when nothing is yet claimed for
                                ' this month. A rewrite counts as a changed earlier claim only
                                ' when it is False.
                                If objEOYTotals(1).EmploymentAllowance = 0 Then
                                    blnPreviousTaxYearFound = True
                                Else
                                    blnPreviousTaxYearFound = False
                                End If

                                ' A claim may not exceed this month's income tax plus gross NI
                                ' (slots 1 and 4), floored at zero.
                                dblCutOffBasedOnNIReps = vMonthTotals(1) + vMonthTotals(4)
                                If dblCutOffBasedOnNIReps < 0 Then
                                    dblCutOffBasedOnNIReps = 0
                                End If

                                ' See if this has a balance brought forward from a previous period in the current tax year
                                If ((dblRemainingEA > 0) And (dblTotalCumEA < 3000)) Then

                                    ' The unclaimed balance plus this month's due is capped four
                                    ' ways: by the cut-off, by 3000, by 3000 less the
                                    ' brought-forward amount, and by that less what is already
                                    ' claimed. Remaining 400 with due 300 gives 700, and a cut-off
                                    ' of 650 gives 650. With nothing brought forward and 2500
                                    ' claimed, the last cap gives 500, which is saved and lifts
                                    ' the cumulative to 3000.
                                    dblRemainingEA = dblRemainingEA + objEOYTotals(1).EmpAllowanceDue

                                    ' If they're claiming more than their NI Payment...
                                    If dblRemainingEA > dblCutOffBasedOnNIReps Then
                                        dblRemainingEA = dblCutOffBasedOnNIReps
                                    End If
                                    ' New code added to deal with the fact that making an adjustment to such as allowance can lead to it going over 3k

                                    If dblRemainingEA > 3000 Then
                                        dblRemainingEA = 3000
                                    End If
                                    If dblRemainingEA > (3000 - objEACompany(1).BFEmpAllowance) Then
                                        dblRemainingEA = (3000 - objEACompany(1).BFEmpAllowance)
                                    End If

                                    If dblRemainingEA > 3000 - objEACompany(1).BFEmpAllowance - dblTotalCumEA Then
                                        dblRemainingEA = (3000) - objEACompany(1).BFEmpAllowance - dblTotalCumEA
                                    End If

                                    objEOYTotals(1).EmploymentAllowance = FormatString(dblRemainingEA, mstr_CURRENCY_FORMAT)
                                    blnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotals(1))
                                    ' Get EA values set
                                    dblTotalCumEA = FormatString(dblTotalCumEA + objEOYTotals(1).EmploymentAllowance, mstr_CURRENCY_FORMAT)

                                Else

                                    ' A stored claim that already equals the remainder up to 3000,
                                    ' and is not itself 3000, is treated as the final top-up and
                                    ' only added to the cumulative.
                                    If FormatString(objEOYTotals(1).EmploymentAllowance, mstr_CURRENCY_FORMAT) = FormatString(3000 - dblTotalCumEA, mstr_CURRENCY_FORMAT) And FormatString(objEOYTotals(1).EmploymentAllowance, mstr_CURRENCY_FORMAT) <> 3000 Then
                                        dblTotalCumEA = FormatString(dblTotalCumEA + objEOYTotals(1).EmploymentAllowance, mstr_CURRENCY_FORMAT)
                                    Else
                                        ' When due and claimed differ in currency-formatted form,
                                        ' the month is claimed. It gets the full due if the
                                        ' cumulative stays at or under 3000, otherwise the
                                        ' remainder up to 3000, or nothing if 3000 is already
                                        ' reached. With 2700 claimed and 500 due, 300 is claimed.
                                        If FormatString(objEOYTotals(1).EmpAllowanceDue, mstr_CURRENCY_FORMAT) <> FormatString(objEOYTotals(1).EmploymentAllowance, mstr_CURRENCY_FORMAT) Then

                                            ' Tax year not yet claimed

                                            If FormatString(dblTotalCumEA, mstr_CURRENCY_FORMAT) + objEOYTotals(1).EmpAllowanceDue <= 3000 Then

                                                ' Not yet claimed, need to claim

                                                objEOYTotals(1).EmploymentAllowance = FormatString(objEOYTotals(1).EmpAllowanceDue, mstr_CURRENCY_FORMAT)

                                                dblTotalCumEA = FormatString(dblTotalCumEA, mstr_CURRENCY_FORMAT) + objEOYTotals(1).EmpAllowanceDue
                                            Else
                                                If dblTotalCumEA >= 3000 Then
                                                    objEOYTotals(1).EmploymentAllowance = 0
                                                Else
                                                    objEOYTotals(1).EmploymentAllowance = FormatString(3000 - dblTotalCumEA, mstr_CURRENCY_FORMAT)
                                                    dblTotalCumEA = 3000
                                                End If
                                            End If

                                            ' The first month whose previously non-zero claim is
                                            ' rewritten is kept for the closing message, and only
                                            ' such a rewrite sets blnRemittanceFound.
                                            If blnRemittanceFound = False And blnPreviousTaxYearFound = False Then strPeriodMessage = lngI

                                            If blnPreviousTaxYearFound = False Then blnRemittanceFound = True
                                            blnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotals(1))

                                        Else
                                            ' Due already matches the claim, so it is only counted
                                            ' toward the cumulative.
                                            dblTotalCumEA = FormatString(dblTotalCumEA + objEOYTotals(1).EmpAllowanceDue, mstr_CURRENCY_FORMAT)
                                        End If
                                    End If
                                End If
                            End If

                        Else

                            ' Months before the report range are not rewritten here; their stored
                            ' claim only adds to this pass's cumulative.
                            If (lngI < gobjReportValues.TaxPeriodStart) Then

                                If gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(vlngPKCompany, lngI, objEOYTotals) Then
                                    dblTotalCumEA = FormatString(dblTotalCumEA + objEOYTotals(1).EmploymentAllowance, mstr_CURRENCY_FORMAT)
                                End If
                            End If
                        End If
                        ' Whatever row objEOYTotals holds at this point is saved, even when no
                        ' branch above changed it.
                        blnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotals(1))

                    Else

                        If (lngI < gobjReportValues.TaxPeriodStart) Then

                            If gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(vlngPKCompany, lngI, objEOYTotals) Then
                                dblTotalCumEA = FormatString(dblTotalCumEA + objEOYTotals(1).EmploymentAllowance, mstr_CURRENCY_FORMAT)
                            End If

                        Else

                            ' Within or after the range, a rewritten earlier claim clears this
                            ' month's allowance when the claim conditions above are not met.
                            If blnRemittanceFound = True Then
                                If gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(vlngPKCompany, lngI, objEOYTotals) Then
                                    objEOYTotals(1).EmploymentAllowance = 0
                                    blnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotals(1))
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Subcontractor totals are left untouched for the HMRC payments export.
            If gobjReportValues.HMRCPaymentsExport = False Then
                ' Runs for a month with a subcontractor figure, or for the report's end month when
                ' a running total exists, so the end month is written even if its own figure is
                ' zero.
                If vMonthTotals(16) <> 0 Or (lngI = gobjReportValues.TaxPeriodEnd And dblSubContractorTotal <> 0) Then
                    If lngI <= gobjReportValues.TaxPeriodEnd And lngI >= gobjReportValues.TaxPeriodStart Then
                        objEOYTotals = New VELRERIX.clsEoytotals
                        dblSubContractorTotal = dblSubContractorTotal + vMonthTotals(16)
                        'Is the current month the last month of the tax year?
                        If gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(vlngPKCompany, gobjReportValues.TaxPeriodEnd, objEOYTotals) And lngI = gobjReportValues.TaxPeriodEnd Then
                            'Find whether there is a value at tax month end saved away
                            'if yes then ask delete old value and put in new, to all or no to all then start again
                            If blnYesToAll Then
                                blnSubContractorFound = True
                            Else
                                If blnNoSubContractor Then
                                    blnSubContractorFound = False
                                Else
                                    ' The user is asked only when a non-zero stored value differs,
                                    ' after formatting, from the new total; a zero or equal stored
                                    ' value is overwritten without asking.
                                    If (objEOYTotals(1).SubContractorPayments <> 0 And FormatString(objEOYTotals(1).SubContractorPayments, mstr_CURRENCY_FORMAT) <> FormatString(dblSubContractorTotal, mstr_CURRENCY_FORMAT)) Then
                                        frmYesToAllInst = New frmYesToAll
                                        strCaption = "The current Sub Contractor Tax for Company " & vbCrLf & objCompany(1).CompanyName & " in this period is  £" & FormatString(objEOYTotals(1).SubContractorPayments, mstr_CURRENCY_FORMAT) & vbCrLf & vbCrLf _
                                                        & "Do you want to overwrite it with £" & FormatString(dblSubContractorTotal, mstr_CURRENCY_FORMAT) & " ?"
                                        frmYesToAllInst.lblCaption.Text = strCaption
                                        frmYesToAllInst.ShowDialog()
                                        ' The form is disposed as soon as the modal dialog closes;
                                        ' the choice survives in gobjGlobalData.YesNo, which is
                                        ' read below.
                                        frmYesToAllInst.Dispose()
                                        frmYesToAllInst = Nothing
                                        If gobjGlobalData.YesNo = modEnums.qgYesNo.qgYes Then
                                            blnSubContractorFound = True
                                        Else
                                            If gobjGlobalData.YesNo = modEnums.qgYesNo.qgYesToAll Then
                                                blnSubContractorFound = True
                                                blnYesToAll = True
                                            Else
                                                If gobjGlobalData.YesNo = modEnums.qgYesNo.qgNoToAll Then
                                                    blnSubContractorFound = False
                                                    blnNoSubContractor = True
                                                Else
                                                    If gobjGlobalData.YesNo = modEnums.qgYesNo.qgNo Then
                                                        blnSubContractorFound = False
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Else
                                        blnSubContractorFound = True
                                    End If
                                End If
                            End If
                            If blnSubContractorFound Then
                                objEOYTotals(1).SubContractorPayments = dblSubContractorTotal
                            End If
                            If blnSubContractorFound Then
                                blnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotals(1))
                            End If
                        End If
                    End If
                End If
            End If

            ' Assign values

            vMonthTotals(9) = vMonthTotals(9) + vMonthTotals(5)
            ' Add SSP to NIDed
            mvarPeriodTotals(lngI) = VB6.CopyArray(vMonthTotals)

        Next lngI

        ' A rewritten claim triggers one message naming the first affected month and the company
        ' loaded on the last pass. The allowance is then cleared for the months after the range.
        ' lngI is one past the end month here, so an end of 6 clears months 7 to 12 and an end of
        ' 12 clears nothing.
        If blnRemittanceFound = True Then
            DisplayInformationMessage("The Employment Allowance has changed in period " & strPeriodMessage & " for company " & objEACompany(1).CompanyName & ", you will need to rerun the P32 report for the following periods.")
            For lngJ = lngI To 12
                If gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(vlngPKCompany, lngJ, objEOYTotals) Then
                    objEOYTotals(1).EmploymentAllowance = 0
                    blnOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotals(1))
                End If
            Next

        End If

        PopulatePeriodTotalsArray = blnOK
        Exit Function

' Errors whose source is this assembly are relabelled with this function's name; number and
' description are kept, and the error is raised again for the caller to handle.
PROC_ERR:
        objThrown = Err()
        If (objThrown.Source = My.Application.Info.AssemblyName) Then
            objThrown.Source = "modReports.PopulatePeriodTotalsArray"
        End If
        objThrown.Raise(Err.Number, objThrown.Source, Err.Description)
        objThrown = Nothing

    End Function



#End Region


End Module
