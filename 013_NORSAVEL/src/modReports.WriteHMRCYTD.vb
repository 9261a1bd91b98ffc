' Builds year-to-date HMRC totals for one company, from month 1 to the report's tax period end,
' and returns them through the ByRef arguments. It reads four recordsets in turn: subcontractor
' payments, tax and NI sums, HMRC payment and deduction sums, and end-of-year monthly rows. The
' due figures are derived from the first three reads. Most ByRef totals are added to rather than
' assigned, so the caller must pass them in at zero. Any error shows a message box, and the totals
' are left as far as they had got.
Option Strict Off
Option Explicit On

Imports ADODB
Imports NORSAVEL.modEnums

Partial Module modReports

    ''' <summary>
    ''' Only rdblTotalTaxandNI, rdblHMRCTotaldue and rdblNowDue are assigned outright. Every other
    ''' ByRef Double is accumulated, so values already in the caller's variables carry into the
    ''' result.
    ''' </summary>
    Private Sub WriteHMRCYTD(ByRef rdblTAXNIValue As Double, _
                     ByRef rdblCISDeductionsSuffered As Double, _
                     ByRef rdblTaxFunding As Double, _
                     ByRef rdblStat As Double, _
                     ByRef rdblEmploymentAllowance As Double, _
                     ByRef rdblWithheld As Double, _
                     ByRef rdblAlreadyPaid As Double, _
                     ByRef rdblHMRCTotaldue As Double, _
                     ByRef rdblNowDue As Double, _
                     ByRef rdblPaymentsmadetoHMRC As Double, _
                     ByRef rdblCalculatedHMRCReturns As Double, _
                     ByRef rdblTotalTaxandNI As Double, _
                     ByVal vlngPKCompany As Long, _
                     ByVal vstrFileName As String, _
                     ByVal vblnSetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns As Boolean)

        ' This local starts at zero on each call, so only this call's subcontractor payments feed
        ' the totals.
        Dim rdblAtypicalWorkerSubbies As Double
        Dim strSQL As String
        Dim rstHMRCMonthData As New Recordset
        Dim lngCount As Long
        Dim rstHMRCData As Recordset
        Dim rstCISSubbies As Recordset
        Dim rstTaxNI As New Recordset
        Dim strWhere As String

        ' KD47236 - Figures were being incorrectly reported on YTD Summary
        rstHMRCData = New ADODB.Recordset

        rstCISSubbies = New ADODB.Recordset

        Try

            strSQL = modMain.GetSQL("qryReportIRRemittanceIRReturns", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
            ' The filter is appended with a leading "and", so the stored query text must already
            ' end in a WHERE clause. With TaxPeriodEnd 6 this adds "Between 1 And 6".
            strSQL = strSQL & " and lngPKCompany = " & vlngPKCompany & " and LNGMONTHNUMBER Between " & Space(1) & "1" & Space(1) & "And " & gObjReportValues.TaxPeriodEnd

            rstCISSubbies = New ADODB.Recordset
            gobjVELRERIX.TorteTecSelectRecordset(strSQL, rstCISSubbies, 1)

            If Not (rstCISSubbies.BOF And rstCISSubbies.EOF) Then
                Do While Not rstCISSubbies.EOF
                    rdblAtypicalWorkerSubbies = (rdblAtypicalWorkerSubbies + rstCISSubbies.Fields("SUMOFDBLSUBCONTRACTORPAYMENTS").Value)
                    rstCISSubbies.MoveNext()

                Loop
            End If

            strSQL = modMain.GetSQL("qryReportIRRemittanceTaxNI", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
            strWhere = " and lngPKCompany = " & vlngPKCompany
            gobjGlobalData.ExcludeCTCode = True
            lngCount = gObjReportValues.TaxPeriodEnd
            BuildIRRemittanceSQLMonthly(1, lngCount, strWhere, "qryReportIRRemittanceTaxNI")

            ' strWhere is passed to both builders before it is appended with a separating space.
            BuildWhereSQL(strWhere, "96", strSQL)
            strSQL = strSQL & Space(1) & strWhere
            rstTaxNI = New ADODB.Recordset
            gobjVELRERIX.TorteTecSelectRecordset(strSQL, rstTaxNI, 1)
            gobjGlobalData.ExcludeCTCode = False
            If Not (rstTaxNI.BOF And rstTaxNI.EOF) Then
                Do While Not rstTaxNI.EOF
                    ' Income tax, net NIC and student loan are added. Tax credits and the
                    ' recovered and compensation amounts for maternity, paternity, adoption and
                    ' shared parental pay are subtracted. For example, tax 1000, NIC 400, loan 50
                    ' and maternity recovered 200 give 1250.
                    rdblTAXNIValue = (rdblTAXNIValue _
                     + rstTaxNI.Fields("SumOfdblIncomeTax").Value _
                     + rstTaxNI.Fields("SumOfdblNetNic").Value _
                     - rstTaxNI.Fields("SumOfdblTaxCredits").Value _
                     + rstTaxNI.Fields("SumOfdblSLoan").Value _
                     - rstTaxNI.Fields("SumOfdblMaternityPaymentRec").Value _
                     - rstTaxNI.Fields("SumOfdblMaternityPaymentNIComp").Value _
                     - rstTaxNI.Fields("SUMOFDBLOrdPatPaymentRec").Value _
                     - rstTaxNI.Fields("SUMOFDBLOrdPatPaymentNIComp").Value _
                     - rstTaxNI.Fields("SumOfdblAdoptionPaymentRec").Value _
                     - rstTaxNI.Fields("SumOfdblAdoptionPaymentNIComp").Value _
                     - rstTaxNI.Fields("SUMOFdblSharedPLRec").Value _
                     - rstTaxNI.Fields("SUMOFdblSharedPLNIComp").Value)
                    rstTaxNI.MoveNext()

                Loop
            End If
            ' Closing and releasing here means the Finally block finds Nothing and skips this
            ' recordset.
            rstTaxNI.Close()
            rstTaxNI = Nothing
            rdblTotalTaxandNI = rdblTAXNIValue + rdblAtypicalWorkerSubbies
            ' Clearing this stops the tax and NI conditions from being carried into the payments
            ' query.
            strWhere = ""

            strSQL = modMain.GetSQL("qryReportIRRemittanceIRPayments", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
            ' Only rows with a Monthly pay frequency count towards these payment totals.
            strSQL = strSQL & " and lngPKCompany = " & vlngPKCompany & " and " & _
                        " lngMonthNumber Between " & Space(1) & "1" & Space(1) & "And " & gObjReportValues.TaxPeriodEnd & " and strPayFrequency = 'Monthly'"

            BuildWhereSQL(strWhere, "95", strSQL)
            ' No space is inserted here, unlike the tax and NI query, so strWhere must bring its
            ' own leading space.
            strSQL = strSQL & strWhere
            rstHMRCData = New ADODB.Recordset
            gobjVELRERIX.TorteTecSelectRecordset(strSQL, rstHMRCData, 1)

            If Not (rstHMRCData.BOF And rstHMRCData.EOF) Then
                Do While Not rstHMRCData.EOF
                    rdblCISDeductionsSuffered = (rdblCISDeductionsSuffered + rstHMRCData.Fields("SumofCISDeductions").Value)
                    rdblTaxFunding = (rdblTaxFunding + rstHMRCData.Fields("SUMOFDBLTAXFUNDING").Value)
                    rdblStat = (rdblStat + rstHMRCData.Fields("SUMOFDBLSAPSMPSPPSSPFUNDING").Value)
                    rdblEmploymentAllowance = (rdblEmploymentAllowance + rstHMRCData.Fields("SumofdblEmploymentAllowance").Value)
                    rdblWithheld = (rdblWithheld + rstHMRCData.Fields("sumofdblOverpaymentWithheld").Value)
                    rdblAlreadyPaid = (rdblAlreadyPaid + rstHMRCData.Fields("SUMOFDBLIRPAYMENTS").Value)
                    rstHMRCData.MoveNext()

                Loop
            End If
            ' For example, tax and NI 1250, funding 0, statutory 100, subcontractors 300, CIS 50,
            ' allowance 200 and withheld 0 give 1400. NowDue also subtracts payments already made,
            ' so 1000 already paid leaves 400.
            rdblHMRCTotaldue = rdblTAXNIValue + rdblTaxFunding + rdblStat + rdblAtypicalWorkerSubbies - rdblCISDeductionsSuffered - rdblEmploymentAllowance - rdblWithheld
            rdblNowDue = rdblTAXNIValue + rdblTaxFunding + rdblStat - rdblWithheld + rdblAtypicalWorkerSubbies - rdblCISDeductionsSuffered - rdblAlreadyPaid - rdblEmploymentAllowance

            strSQL = "select * from tblEOYTotal where lngFKCompany = " & vlngPKCompany & " AND lngMonthNumber Between 1 " & _
                           "and " & gObjReportValues.TaxPeriodEnd
            ' This recordset was created at its declaration and is not recreated before the
            ' select.
            gobjVELRERIX.TorteTecSelectRecordset(strSQL, rstHMRCMonthData, 1)

            If Not (rstHMRCMonthData.BOF And rstHMRCMonthData.EOF) Then
                Do While Not rstHMRCMonthData.EOF
                    ' These end-of-year totals are returned on their own and do not feed the due
                    ' figures above.
                    ' As SetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns does, a payment already
                    ' entered, or a zero or negative return, is left as it is.
                    If vblnSetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns And rstHMRCMonthData.Fields("dblIRPayments").Value = 0 And rstHMRCMonthData.Fields("dblCalculatedIRReturns").Value > 0 Then
                        ' With the flag on, a month with no payment and a calculated return of 500
                        ' adds 500. A month with a payment of 300 adds 300 whatever its calculated
                        ' return.
                        rdblPaymentsmadetoHMRC = (rdblPaymentsmadetoHMRC + rstHMRCMonthData.Fields("dblCalculatedIRReturns").Value)
                    Else
                        rdblPaymentsmadetoHMRC = (rdblPaymentsmadetoHMRC + rstHMRCMonthData.Fields("dblIRPayments").Value)
                    End If
                    ' Calculated returns are summed for every month, whatever the flag.
                    rdblCalculatedHMRCReturns = (rdblCalculatedHMRCReturns + rstHMRCMonthData.Fields("dblCalculatedIRReturns").Value)
                    rstHMRCMonthData.MoveNext()

                Loop
            End If



        Catch ex As Exception
            ' The exception is not rethrown, so the caller cannot tell partial totals from
            ' complete ones.
            MsgBox("WriteHMRCYTD " & ex.Message)

        Finally

            ' The State bit test closes only recordsets that are still open, since some may
            ' already be closed or never opened when an error occurred.
            If rstTaxNI IsNot Nothing AndAlso (rstTaxNI.State And ObjectStateEnum.adStateOpen) <> 0 Then rstTaxNI.Close()
            If rstHMRCData IsNot Nothing AndAlso (rstHMRCData.State And ObjectStateEnum.adStateOpen) <> 0 Then rstHMRCData.Close()
            If rstCISSubbies IsNot Nothing AndAlso (rstCISSubbies.State And ObjectStateEnum.adStateOpen) <> 0 Then rstCISSubbies.Close()
            If rstHMRCMonthData IsNot Nothing AndAlso (rstHMRCMonthData.State And ObjectStateEnum.adStateOpen) <> 0 Then rstHMRCMonthData.Close()
            rstTaxNI = Nothing
            rstHMRCData = Nothing
            rstCISSubbies = Nothing
            rstHMRCMonthData = Nothing

        End Try

    End Sub


End Module
