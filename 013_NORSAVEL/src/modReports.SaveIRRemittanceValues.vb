' Builds the income-tax remittance rows for one company over a run of tax months and writes them
' through gobjVELRERIX. For each month it reads module-level weekly collections keyed by week
' number and monthly arrays indexed by month, so those must be filled before this runs. It emits
' one row per week in the month that is not skipped, followed by one summary row for the month.
' Every row is added to one collection, and inserts are then attempted in repeated passes. Errors
' are re-raised to the caller rather than returned as False.
Imports VELRERIX

Partial Module modReports


    ''' <summary>
    ''' The caller's transaction flag is passed ByRef and set here. The tax-year text is read from
    ''' the open frmMDI form, so that form must be open.
    ''' </summary>
    Public Function SaveIRRemittanceValues(ByVal vobjReportValues As clsReportValues,
                                       ByVal vlngPKCompany As Integer,
                                       ByRef rblnCommitTransaction As Boolean) As Boolean

        Dim i As Integer
        Dim intWeekStartNo As Integer
        Dim intWeekEndNo As Integer
        Dim lngIRRemittRecordNo As Long
        Dim lngCntr As Long

        Dim intMonthlyRecIndex As Integer
        Dim intWeeklyRecIndex As Integer
        Dim intAddlWkPerWk04 As Integer
        Dim intAddlWkPayWk04 As Integer
        Dim objLookupPayFrequencys As New clsLUPayFrequencys
        Dim blnResult As Boolean

        Dim objReportIRRemittances As clsReportIRRemittances
        Dim objReportIRRemittance As clsReportIRRemittance
        Dim dblCurrTotalNIWkly As Double
        Dim dblTotalNIRec(12) As Double
        Dim dblTotalNIComp(12) As Double
        Dim lngMonth As Integer
        Dim rsTemp As New ADODB.Recordset
        Dim booIsLeapYear As Boolean
        Dim blnSaved As Boolean = False
        Dim objReport As frmMDI
        Dim objforms As FormCollection

        On Error GoTo ErrLabel

        objforms = Application.OpenForms()
        objReport = DirectCast(objforms.Item("frmMDI"), frmMDI)

        ' lngMonth actually receives a year. The last four characters of the tax-year box are
        ' appended to "01/01/", the date is formatted as dd/MM/yyyy, and its last four characters
        ' are taken back. For example, a box ending in "2024" gives "01/01/2024", so lngMonth is
        ' 2024.
        lngMonth = Microsoft.VisualBasic.Right(FormatString("01" & "/01/" & Microsoft.VisualBasic.Right(objReport.cboTaxYear.Text, 4), "dd/MM/yyyy"), 4)
        booIsLeapYear = IsLeapYear(lngMonth)

        Call GetSSPRates(intAddlWkPayWk04, intAddlWkPerWk04)

        rblnCommitTransaction = True
        blnResult = True
        objReportIRRemittances = New clsReportIRRemittances

        ' If the frequency records cannot be selected, both record indexes keep their default of
        ' 0. The second assignment replaces the first, so the flag ends up holding the Weekly
        ' lookup result.
        If SelectLUPayFrequencyRecords(objLookupPayFrequencys) Then
            rblnCommitTransaction = IdentifyLUPayFrequencyRecord("Monthly", objLookupPayFrequencys, intMonthlyRecIndex)
            rblnCommitTransaction = IdentifyLUPayFrequencyRecord("Weekly", objLookupPayFrequencys, intWeeklyRecIndex)
        End If

        ' The end period is shown only when a folder of that name exists in the application
        ' directory.
        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\" & "TALMEVIK DEV MSG") = True Then
            Call MsgBox("end month " & CStr(vobjReportValues.TaxPeriodEnd))
        End If

        Dim s As Integer
        Dim k As Integer


        ' Report 82 always starts at period 1. Other reports start at the global TaxPeriodStart.
        ' The end period comes from the vobjReportValues parameter, not the global.
        If (gObjReportValues.ReportId = 82) Then     ' Then MonthOnly report processing (Ovverride for SSP upto 1000 amendment)
            s = 1
        Else
            s = gObjReportValues.TaxPeriodStart
        End If

        For i = s To vobjReportValues.TaxPeriodEnd
            ' The week bounds used by the inner loop come from this call for month i.
            Call ReturnCollectionIndexForTaxMonth(i, intWeekStartNo, intWeekEndNo)
            ' This running total restarts each month. It sums the NetNic of every weekly row and
            ' then the month's summary NetNic.
            dblCurrTotalNIWkly = 0
            For k = intWeekStartNo To intWeekEndNo
                ' Jumping to NextIteration goes straight to Next k, so week 57 and suppressed
                ' weeks get no row at all.
                If k = 57 Then
                    GoTo NextIteration
                End If

                If SuppressWeek(k) = True Then
                    GoTo NextIteration
                End If

                If Not (mcolWeeklySSP.Item(CStr(k)) Is Nothing) Then

                    ' The week's SSP amount is added to the monthly total for the MonthNo stored
                    ' on that week's item, not for month i. Both the amount and the sum are
                    ' rounded through mstr_CURRENCY_FORMAT.
                    mdblMonthlySSP(mcolWeeklySSP.Item(CStr(k)).MonthNo) = CDbl(Format(mdblMonthlySSP(mcolWeeklySSP.Item(CStr(k)).MonthNo) + CDbl(Format(mcolWeeklySSP.Item(CStr(k)).Amount, mstr_CURRENCY_FORMAT)), mstr_CURRENCY_FORMAT))
                End If

                ' Rows are added with an empty key, so the collection's position is the only way
                ' to find a row later.
                objReportIRRemittance = objReportIRRemittances.Add("")

                With objReportIRRemittance

                    .FKCompany = vlngPKCompany
                    ' The weekly frequency index marks this as a week row. The summary row below
                    ' uses the monthly index instead.
                    .FKLUPayFrequency = intWeeklyRecIndex

                    .FKLUTaxYear = gobjGlobalData.PKLUTaxYear

                    ' Each amount is copied only when its weekly collection has an entry for week
                    ' k. Otherwise the property keeps its default.
                    If Not (mcolWeeklyIncTx.Item(CStr(k)) Is Nothing) Then
                        .IncomeTax = mcolWeeklyIncTx(CStr(k)).Amount
                    End If

                    If Not (mcolWeeklyStudl.Item(CStr(k)) Is Nothing) Then
                        .SLoan = mcolWeeklyStudl(CStr(k)).Amount
                    End If

                    .SortOrder = k

                    ' NetNic is set only when both gross NI and the rebate exist for the week. For
                    ' example, 120.00 gross minus 20.00 rebate gives 100.00.
                    If ((Not (mcolWeeklyGrsNI.Item(CStr(k)) Is Nothing)) And (Not (mcolWeeklyNIReb.Item(CStr(k)) Is Nothing))) Then

                        .NetNic = (CDbl(Format(mcolWeeklyGrsNI.Item(CStr(k)).Amount - mcolWeeklyNIReb.Item(CStr(k)).Amount, mstr_CURRENCY_FORMAT)))

                    End If

                    If Not (mcolWeeklySMPRe.Item(CStr(k)) Is Nothing) Then
                        .MaternityPaymentRec = CDbl(Format(mcolWeeklySMPRe.Item(CStr(k)).Amount, mstr_CURRENCY_FORMAT))
                    End If

                    If Not (mcolWeeklySAPRe.Item(CStr(k)) Is Nothing) Then
                        .AdoptionPaymentRec = CDbl(Format(mcolWeeklySAPRe.Item(CStr(k)).Amount, mstr_CURRENCY_FORMAT))
                    End If

                    If Not (mcolWeeklyOSPPRe.Item(CStr(k)) Is Nothing) Then
                        .OrdPatPaymentRec = CDbl(Format(mcolWeeklyOSPPRe.Item(CStr(k)).Amount, mstr_CURRENCY_FORMAT))
                    End If

                    If Not (mcolWeeklyShPLRe.Item(CStr(k)) Is Nothing) Then
                        .SharedPLRec = CDbl(Format(mcolWeeklyShPLRe.Item(CStr(k)).Amount, mstr_CURRENCY_FORMAT))
                    End If

                    If Not (mcolWeeklySMPCo.Item(CStr(k)) Is Nothing) Then
                        .MaternityPaymentNIComp = CDbl(Format(mcolWeeklySMPCo.Item(CStr(k)).Amount, mstr_CURRENCY_FORMAT))
                    End If

                    If Not (mcolWeeklySAPCo.Item(CStr(k)) Is Nothing) Then
                        .AdoptionPaymentNIComp = CDbl(Format(mcolWeeklySAPCo.Item(CStr(k)).Amount, mstr_CURRENCY_FORMAT))
                    End If

                    If Not (mcolWeeklyOSPPCo.Item(CStr(k)) Is Nothing) Then
                        .OrdPatPaymentNIComp = CDbl(Format(mcolWeeklyOSPPCo.Item(CStr(k)).Amount, mstr_CURRENCY_FORMAT))
                    End If

                    If Not (mcolWeeklyASPPCo.Item(CStr(k)) Is Nothing) Then
                        .AddPatPaymentNIComp = CDbl(Format(mcolWeeklyASPPCo.Item(CStr(k)).Amount, mstr_CURRENCY_FORMAT))
                    End If

                    If Not (mcolWeeklyShPLCo.Item(CStr(k)) Is Nothing) Then
                        .SharedPLNIComp = CDbl(Format(mcolWeeklyShPLCo.Item(CStr(k)).Amount, mstr_CURRENCY_FORMAT))
                    End If
                    If Not (mcolWeeklySubContractor.Item(CStr(k)) Is Nothing) Then
                        .SubContractorTax = CDbl(Format(mcolWeeklySubContractor.Item(CStr(k)).Amount, mstr_CURRENCY_FORMAT))
                    End If

                    .FKUser = gobjGlobalData.CurrentUser.PKUser

                    .SortOrder = k

                    dblCurrTotalNIWkly = CDbl(Format(dblCurrTotalNIWkly + .NetNic, mstr_CURRENCY_FORMAT))
                    ' PayPeriod is the tax week for collection index k, while Section ties the row
                    ' to month i.
                    .PayPeriod = ReturnTaxWeekFromIndex(CStr(k))
                    .PayPeriodDesc = ReturnPayPeriodDesc(k)
                    .Section = i

                End With

NextIteration:
            Next k

            ' After the weeks comes one summary row for month i, built from the monthly arrays.
            ' TaxCredits is filled only on this row.
            objReportIRRemittance = objReportIRRemittances.Add("")

            With objReportIRRemittance

                .FKCompany = vlngPKCompany
                .FKLUPayFrequency = intMonthlyRecIndex

                .FKLUTaxYear = gobjGlobalData.PKLUTaxYear

                .AdoptionPaymentNIComp = CDbl(Format(mdblMonthlySAPCo(i), mstr_CURRENCY_FORMAT))
                .AdoptionPaymentRec = CDbl(Format(mdblMonthlySAPRe(i), mstr_CURRENCY_FORMAT))

                .IncomeTax = CDbl(Format(mdblMonthlyIncTx(i), mstr_CURRENCY_FORMAT))

                .MaternityPaymentNIComp = CDbl(Format(mdblMonthlySMPCo(i), mstr_CURRENCY_FORMAT))
                .MaternityPaymentRec = CDbl(Format(mdblMonthlySMPRe(i), mstr_CURRENCY_FORMAT))

                ' For example, monthly gross NI of 500.00 minus a rebate of 30.00 gives a NetNic
                ' of 470.00.
                .NetNic = CDbl(Format(mdblMonthlyGrsNI(i) - mdblMonthlyNIReb(i), mstr_CURRENCY_FORMAT))
                dblCurrTotalNIWkly = CDbl(Format(dblCurrTotalNIWkly + .NetNic, mstr_CURRENCY_FORMAT))
                .OrdPatPaymentNIComp = CDbl(Format(mdblMonthlyOSPPCo(i), mstr_CURRENCY_FORMAT))
                .OrdPatPaymentRec = CDbl(Format(mdblMonthlyOSPPRe(i), mstr_CURRENCY_FORMAT))
                .SharedPLNIComp = CDbl(Format(mdblMonthlySHPLCo(i), mstr_CURRENCY_FORMAT))

                .SharedPLRec = CDbl(Format(mdblMonthlySHPLRe(i), mstr_CURRENCY_FORMAT))

                .PayPeriod = i
                .PayPeriodDesc = "Period " & i
                .Section = i
                .SLoan = CDbl(Format(mdblMonthlyStudl(i), mstr_CURRENCY_FORMAT))
                ' A SortOrder of 100 places the summary after the month's week rows, whose
                ' SortOrder is the week number.
                .SortOrder = 100
                .TaxCredits = CDbl(Format(mdblMonthlyTaxCR(i), mstr_CURRENCY_FORMAT))
                .SubContractorTax = CDbl(Format(mdblMonthlySubContractor(i), mstr_CURRENCY_FORMAT))

                .FKUser = gobjGlobalData.CurrentUser.PKUser
            End With

        Next i

        ' Each pass tries to insert every record in the collection not yet inserted. lngCntr counts
        ' successful inserts across all passes, and the loop ends only when that count equals the
        ' number of records.
        Dim blnInserted(objReportIRRemittances.CollectionObj.Count) As Boolean
        ' If no rows were built, the count is 0 and no pass runs. The array is 1-based in use, so
        ' element 0 stays unused.
        While Not (lngCntr = objReportIRRemittances.CollectionObj.Count)

            For lngIRRemittRecordNo = 1 To objReportIRRemittances.CollectionObj.Count
                ' AndAlso skips the insert call for rows already inserted, so a later pass only
                ' retries rows that failed before.
                If Not blnInserted(CInt(lngIRRemittRecordNo)) AndAlso gobjVELRERIX.TorteTecInsertEntity("ReportIRRemittance", objReportIRRemittances.Item(lngIRRemittRecordNo), -1) Then
                    blnInserted(CInt(lngIRRemittRecordNo)) = True
                    ' Each successful insert sets the caller's transaction flag back to True.
                    rblnCommitTransaction = True
                    lngCntr = lngCntr + 1
                End If
            Next
        End While

        ' blnResult is set True before the loops and not changed afterwards, so a normal exit
        ' returns True.
        SaveIRRemittanceValues = blnResult

Finish:
        ' Exit Function stops the successful path from falling into the error handler.
        Exit Function

ErrLabel:
        With Err
            ' Errors raised with source NORSAVEL are relabelled with this function's name before
            ' being raised again. Other errors keep their source.
            If UCase(.Source) = "NORSAVEL" Then   'Specific error trap, thrown from within this dll
                .Source = "modReports.SaveIRRemittanceValues"
            End If
            ' The error is raised again with its original number and description. The caller
            ' therefore gets an exception instead of a False result.
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

End Module
