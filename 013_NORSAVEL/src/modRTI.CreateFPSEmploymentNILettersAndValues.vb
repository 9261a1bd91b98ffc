' Builds the National Insurance letter-and-values entries of one employment in an FPS XML document
' for the current pay. The current pay's NI rows are read in order, keeping running band earnings
' and contribution totals. Each time the NI code changes, the totals gathered so far are closed
' off as one record under the old code's letter and then reset. One earlier pay on a different pay
' frequency, if found, is read the same way and continues the same totals, and a final record is
' added for the code in force at the end. Records are then merged per letter. Each merged letter
' other than X is written through CreateFPSEmploymentNILettersAndValuesSave, and every merged
' letter adds to the global RTI log totals.
Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Module modRTI

    ''' <summary>
    ''' Returns True unless an exception is thrown. When the first NI query reports failure, nothing
    ''' is written and True is still returned. The XML document and employment element are only
    ''' passed on to the save routine. The period bounds decide which rows contribute period NI
    ''' amounts, as opposed to year-to-date ones.
    ''' </summary>
    Public Function CreateFPSEmploymentNILettersAndValues(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
            ByRef xeleEmployment As MSXML2.IXMLDOMElement, _
            ByVal vobjEmployee As clsEmployee, _
            ByVal vlngPKLUPayFrequency As Long, _
            ByVal vlngPeriodStart As Long, _
            ByVal vlngPeriodEnd As Long, _
            ByVal vblnFirstFPS As Boolean, _
            ByVal vobjPay As clsPay, _
            ByVal vcolPayNIs As clsPayNIs, _
            ByVal vlngPKRTILog As Long, _
            ByRef rblnStarterDetailsAlreadySet As Boolean) As Boolean

        'Calc NI Values and NICode Letters for the Employee's employment
        '
        'Param vobjEmployee
        'Param vlngPeriodStart      'Tax week/month number start
        'Param vlngPeriodEnd        'Tax week/month number end
        'Param vblnFirstFPS         'Indicates that it is the first FPS of the tax year
        'Param vobjPay              'Current pay to be sent
        'Param vcolPayNIs           'Collection of NICs on every pay to be sent
        'Param vlngPKRTILog         'Pk of last week/month of current monthly FPS
        'Param rblnStarterDetailsAlreadySet [out]
        '
        'Returns  Boolean           'Calculated OK flag
        '
        Dim colRTINILettersAndValuess As clsRTINILettersAndValuess
        Dim colRTINILettersAndValuess2 As clsRTINILettersAndValuess
        Dim objRTINILettersAndValues As clsRTINILettersAndValues
        Dim objRTINILettersAndValues2 As clsRTINILettersAndValues
        ' One recordset object is reused, first for the current pay's rows and then for the
        ' other-frequency pay's rows, so the second query replaces the first result set.
        Dim rsTemp As ADODB.Recordset

        Dim strNICodeLetter As String
        Dim strNICode As String
        Dim strNICodeNew As String
        Dim strPensionTypesCSL As String
        Dim strNICodeLettersAllowed As String
        Dim strNewNICLetter As String
        ' Accumulators with the Md suffix hold running totals for the NI code currently being
        ' read. They are copied into a record and set back to 0 whenever the code changes.
        Dim dblPayMd As Double
        Dim dblGrossForNICsYTDMd As Double
        Dim dblAtLELMd As Double
        Dim dblLELtoPTMd As Double
        Dim dblPTtoUAPMd As Double
        Dim dblPTtoUELMd As Double
        Dim dblUAPtoUELMd As Double
        Dim dblTotalEmpNICMd As Double
        Dim dblTotalEmpNICYTD As Double
        Dim dblEmpeeContribnsMd As Double
        Dim dblEmpeeContribnsYTDMd As Double
        Dim dblNIEeMd As Double
        Dim dblNIEeRebateMd As Double
        Dim dblNIEeRefundMd As Double
        Dim dblNIErMd As Double
        Dim dblNIErRebateMd As Double
        Dim dblNIErRefundMd As Double
        Dim dblNIEeYTD As Double
        Dim dblNIEeRebateYTD As Double
        Dim dblNIEeRefundYTD As Double
        Dim dblNIErYTD As Double
        Dim dblNIErRebateYTD As Double
        Dim dblNIErRefundYTD As Double
        Dim lngPeriodEndLeaver As Long
        ' Holds the tax week/month of the previous row read in the first pass. It starts at 0 and
        ' later decides whether pay belongs to the current period.
        Dim lngTaxWM As Integer
        Dim lngCount As Long
        Dim colPays As clsPays
        Dim blnNewerNICLetter As Boolean
        Dim colPensionFunds As clsPensionFunds
        Dim colEmployeePensionFunds As clsEmployeePensionFunds
        Dim objPensionFund As clsPensionFund
        Dim intNIUnpaid As Integer
        ' Holds the band earnings total of the last row read, but only when that row is in the
        ' current pay's tax period; otherwise it is 0. A negative value can be reported as the pay
        ' of the record closed at the next code change.
        Dim dblNIGreater As Double
        Dim blnSameLetters As Boolean
        Dim blnOK As Boolean

        strNICodeLetter = ""
        strNICode = ""
        strNewNICLetter = ""
        strPensionTypesCSL = ""
        ' Tested with String.Contains, so a letter is matched as a substring of this
        ' comma-separated text.
        strNICodeLettersAllowed = "D,E,I,L,K"
        strNICodeNew = ""

        dblNIEeMd = 0@
        dblNIEeRebateMd = 0@
        dblNIEeRefundMd = 0@
        dblNIErMd = 0@
        dblNIErRebateMd = 0@
        dblNIErRefundMd = 0@
        dblNIEeYTD = 0@
        dblNIEeRebateYTD = 0@
        dblNIEeRefundYTD = 0@
        dblNIErYTD = 0@
        dblNIErRebateYTD = 0@
        dblNIErRefundYTD = 0@
        lngPeriodEndLeaver = 0
        blnNewerNICLetter = False

        Try

            blnOK = True

            strPensionTypesCSL = ""

            dblPayMd = 0@
            dblAtLELMd = 0@
            dblLELtoPTMd = 0@
            dblPTtoUAPMd = 0@
            dblUAPtoUELMd = 0@
            dblPTtoUELMd = 0@
            dblTotalEmpNICMd = 0@
            dblTotalEmpNICYTD = 0@
            dblEmpeeContribnsMd = 0@
            dblEmpeeContribnsYTDMd = 0@
            dblNIEeYTD = 0@
            dblNIEeRebateYTD = 0@
            dblNIEeRefundYTD = 0@
            dblNIErYTD = 0@
            dblNIErRebateYTD = 0@
            dblNIErRefundYTD = 0@

            colRTINILettersAndValuess = New clsRTINILettersAndValuess
            rsTemp = New ADODB.Recordset

            strNICode = ""

            ' Reads the rows for the employee at the current pay's tax period and frequency. The
            ' loop relies on their order, since a record is closed only when a row's NI code
            ' differs from the previous row's.
            If gobjVELRERIX.TALMEVIKSelectRTIFPSNILettersAndValues(CInt(vobjEmployee.PKEmployee), _
                                            CInt(vobjPay.TaxWM), CInt(vobjPay.FKLUPayFrequency), rsTemp) Then

                ' lngPeriodEndLeaver stays 0 unless this call sets it. The row test further down
                ' accepts rows up to either the period end or this leaver period.
                GetLeaversPayPeriod(vobjEmployee, lngPeriodEndLeaver)

                With rsTemp

                    ' An empty result skips straight to the pays search, leaving the code letter
                    ' empty and the totals at 0.
                    If Not (.BOF And .EOF) Then
                        .MoveFirst()

                        ' The first row's code seeds strNICode. If it is null or empty, rows are
                        ' skipped by the look-ahead after MoveNext until a row with a code
                        ' appears.
                        If IsDBNull(.Fields("strNICode").Value) Then
                            strNICode = ""
                        Else
                            strNICode = .Fields("strNICode").Value
                        End If

                        Do While Not .EOF

                            ' Reset for each row, so only a row that starts a new code has its
                            ' period employee contribution zeroed.
                            blnNewerNICLetter = False

                            If strNICode = "" Then
                                ' Ignore
                            Else
                                ' On a code change, the totals built so far belong to the previous
                                ' code. They are saved under its first character before the
                                ' accumulators are cleared for the new code.
                                If (.Fields("strNICode").Value <> strNICode) Then

                                    blnNewerNICLetter = True

                                    strNICodeLetter = strNICode.Substring(0, 1)
                                    strNICode = .Fields("strNICode").Value

                                    'Record new NI code details
                                    objRTINILettersAndValues = New clsRTINILettersAndValues

                                    With objRTINILettersAndValues
                                        .NICodeLetter = strNICodeLetter
                                        ' Chooses the closed record's pay. If the previous row was
                                        ' in the current period with negative earnings, say -40,
                                        ' and this new-code row is also in the current period, -40
                                        ' is reported; if this row is outside that period,
                                        ' dblPayMd is reported instead. Otherwise dblPayMd is
                                        ' reported only when the previous row's period equals the
                                        ' current pay's, else 0. Because dblPayMd is assigned per
                                        ' row rather than summed, it is the previous row's band
                                        ' total.
                                        If dblNIGreater < 0 Then
                                            If rsTemp.Fields("lngTaxWM").Value = vobjPay.TaxWM Then   'assign the current pay with the new NICode if this is the current pay
                                                .PaySubjectToNIC = dblNIGreater
                                            Else
                                                .PaySubjectToNIC = dblPayMd
                                            End If
                                        Else
                                            If lngTaxWM = vobjPay.TaxWM Then
                                                .PaySubjectToNIC = dblPayMd
                                            Else
                                                .PaySubjectToNIC = 0@
                                            End If
                                        End If
                                        ' The remaining values are the previous code's running
                                        ' totals, including the year-to-date figures gathered
                                        ' since that code began.
                                        .GrossEarningsForNICsYTD = dblGrossForNICsYTDMd
                                        .AtLEL = dblAtLELMd
                                        .LELtoPT = dblLELtoPTMd
                                        .PTtoUAP = dblPTtoUAPMd
                                        .PTtoUEL = dblPTtoUELMd
                                        .UAPtoUEL = dblUAPtoUELMd
                                        .TotalEmpNIC = dblTotalEmpNICMd
                                        .TotalEmpNICYTD = dblTotalEmpNICYTD
                                        .EmpeeContribns = dblEmpeeContribnsMd
                                        .EmpeeContribnsYTD = dblEmpeeContribnsYTDMd
                                    End With

                                    'Append new NI code details
                                    colRTINILettersAndValuess.Append(objRTINILettersAndValues, "")

                                    'Re-initialise accumulators
                                    dblPayMd = 0@
                                    dblGrossForNICsYTDMd = 0@
                                    dblAtLELMd = 0@
                                    dblLELtoPTMd = 0@
                                    dblPTtoUAPMd = 0@
                                    dblUAPtoUELMd = 0@
                                    dblPTtoUELMd = 0@
                                    dblTotalEmpNICMd = 0@
                                    dblTotalEmpNICYTD = 0@
                                    dblEmpeeContribnsMd = 0@
                                    dblEmpeeContribnsYTDMd = 0@
                                    ' The employee and employer NI running totals are cleared too,
                                    ' so the year-to-date contribution figures restart with each
                                    ' new code.
                                    dblNIEeYTD = 0@
                                    dblNIEeRebateYTD = 0@
                                    dblNIEeRefundYTD = 0@
                                    dblNIErYTD = 0@
                                    dblNIErRebateYTD = 0@
                                    dblNIErRefundYTD = 0@

                                End If

                                ' Whenever a code is set, strNICode equals this row's code here,
                                ' because it was either unchanged or just replaced. dblPayMd
                                ' therefore becomes this row's total of the five band columns
                                ' rather than a running sum. For example, 120 + 60 + 20 + 0 + 0
                                ' gives 200, which is then added to the gross year-to-date figure.
                                If strNICode = .Fields("strNICode").Value Then
                                    dblPayMd = .Fields("dblUP2LELEarn").Value + .Fields("dblLELToPriTEarn").Value + _
                                                .Fields("dblPriTToSecTEarn").Value + .Fields("dblSecT2UEL").Value + .Fields("dblAboveUELEarn").Value
                                End If
                                dblGrossForNICsYTDMd += dblPayMd
                                dblAtLELMd += .Fields("dblUP2LELEarn").Value
                                ' The global STGreaterThanPT flag selects which columns make up
                                ' the bands. When it is set, LEL-to-PT is dblLELToPriTEarn and
                                ' PT-to-UAP is dblPriTToSecTEarn plus dblSecTToUAPEarn. Otherwise
                                ' LEL-to-PT is dblLELToSecTEarn plus dblSecTToPriTEarn, and
                                ' PT-to-UAP is dblPriTToUAPEarn.
                                If modDeclarations.gobjGlobalData.STGreaterThanPT Then
                                    dblLELtoPTMd += .Fields("dblLELToPriTEarn").Value
                                    dblPTtoUAPMd = dblPTtoUAPMd + .Fields("dblPriTToSecTEarn").Value + .Fields("dblSecTToUAPEarn").Value
                                Else
                                    dblLELtoPTMd = dblLELtoPTMd + .Fields("dblLELToSecTEarn").Value + .Fields("dblSecTToPriTEarn").Value
                                    dblPTtoUAPMd += .Fields("dblPriTToUAPEarn").Value
                                End If
                                dblUAPtoUELMd += .Fields("dblUAP2UEL").Value
                                ' PT-to-UEL sums dblPriTToSecTEarn and dblSecT2UEL whichever way
                                ' the flag is set.
                                dblPTtoUELMd = dblPTtoUELMd + .Fields("dblPriTToSecTEarn").Value + .Fields("dblSecT2UEL").Value
                                dblNIGreater = .Fields("dblUP2LELEarn").Value + .Fields("dblLELToPriTEarn").Value + _
                                            .Fields("dblPriTToSecTEarn").Value + .Fields("dblSecT2UEL").Value + .Fields("dblAboveUELEarn").Value
                                ' Rows from other tax periods leave dblNIGreater at 0, so only a
                                ' current-period row can carry a negative figure into the next
                                ' closed record.
                                If .Fields("lngTaxWM").Value <> vobjPay.TaxWM Then
                                    dblNIGreater = 0
                                End If
                                ' NI amounts are taken only from rows up to the period end or up
                                ' to the leaver's period. Later rows leave the period values as
                                ' they were on the last accepted row.
                                If (.Fields("lngTaxWM").Value <= vlngPeriodEnd) Or _
                                   (.Fields("lngTaxWM").Value <= lngPeriodEndLeaver) Then
                                    Dim dblNIOther As Double = 0@
                                    dblNIEeMd = .Fields("dblNIEe").Value
                                    dblNIEeRebateMd = .Fields("dblNIEeRebate").Value
                                    dblNIEeRefundMd = .Fields("dblNIEeRefund").Value
                                    ' Employee period NI is net of rebate and refund. For example,
                                    ' 50 - 5 - 2 = 43 becomes EmpeeContribns, and 43 is added to
                                    ' the running year-to-date total.
                                    dblNIEeMd -= dblNIEeRebateMd
                                    dblNIEeMd -= dblNIEeRefundMd
                                    dblEmpeeContribnsMd = dblNIEeMd
                                    ' A row that started a new code reports 0 as its period
                                    ' employee contribution, although its amount still counts
                                    ' towards the year-to-date figure.
                                    If blnNewerNICLetter Then
                                        dblEmpeeContribnsMd = 0@
                                    End If
                                    dblEmpeeContribnsYTDMd = dblNIEeYTD + dblNIEeMd
                                    dblNIEeYTD += dblNIEeMd
                                    dblNIEeRebateYTD += dblNIEeRebateMd
                                    dblNIEeRefundYTD += dblNIEeRefundMd
                                    ' Employer period NI subtracts only the refund. The rebate is
                                    ' collected into its own running total but not deducted, so
                                    ' NIEr 100, rebate 4 and refund 3 give 97.
                                    dblNIErMd = .Fields("dblNIEr").Value
                                    dblNIErRebateMd = .Fields("dblNIErRebate").Value
                                    dblNIErRefundMd = .Fields("dblNIErRefund").Value
                                    dblNIErMd -= dblNIErRefundMd
                                    dblTotalEmpNICMd = dblNIErMd
                                    dblTotalEmpNICYTD = dblNIErYTD + dblNIErMd
                                    dblNIErYTD += dblNIErMd
                                    dblNIErRebateYTD += dblNIErRebateMd
                                    dblNIErRefundYTD += dblNIErRefundMd
                                End If

                                ' Keeps strNICodeLetter as the first character of the latest code;
                                ' this names the final record if no further change happens.
                                strNICode = .Fields("strNICode").Value
                                strNICodeLetter = strNICode.Substring(0, 1)
                            End If

                            ' Updated even for skipped rows, so the code-change pay test and the
                            ' end-of-loop check see the period of the row just read.
                            lngTaxWM = .Fields("lngTaxWM").Value

                            ' After moving on, a still-empty code is replaced by the next row's
                            ' code. Leading rows without a code are therefore passed over without
                            ' adding to any total.
                            .MoveNext()
                            ' want to add only for every new letter
                            If strNICode = "" Then
                                If Not .EOF Then
                                    If IsDBNull(.Fields("strNICode").Value) Then
                                        strNICode = ""
                                    Else
                                        strNICode = .Fields("strNICode").Value
                                    End If
                                End If
                            End If

                        Loop

                    End If

                End With

                ' If the last row read is not in the current pay's period, dblPayMd is cleared so
                ' the final record does not show pay for this period.
                If lngTaxWM <> vobjPay.TaxWM Then
                    dblPayMd = 0@
                End If

                colPays = New clsPays()
                If gobjVELRERIX.TorteTecSelectPayForEmployee(vobjEmployee.PKEmployee, colPays) Then

                    ' Walks the employee's pays from the last index back to the first and
                    ' processes only the first one whose pay frequency differs from the current
                    ' pay's. Exit For stops after that pay, whether or not its NI query succeeded.
                    For lngCount = colPays.Count To 1 Step -1
                        If colPays.Count > 0 Then
                            If colPays(lngCount).FKLUPayFrequency <> vobjPay.FKLUPayFrequency Then
                                ' Accumulators are not cleared before this pass, so totals still
                                ' open from the first pass carry on. strNICode is reseeded from
                                ' this recordset's first row, so the open totals close at the
                                ' first code change inside this recordset.
                                If gobjVELRERIX.TALMEVIKSelectRTIFPSNILettersAndValues(CInt(vobjEmployee.PKEmployee), _
                                        CInt(colPays(lngCount).TaxWM), CInt(colPays(lngCount).FKLUPayFrequency), rsTemp) Then

                                    With rsTemp

                                        If Not (.BOF And .EOF) Then
                                            .MoveFirst()

                                            If IsDBNull(.Fields("strNICode").Value) Then
                                                strNICode = ""
                                            Else
                                                strNICode = .Fields("strNICode").Value
                                            End If

                                            Do While Not .EOF

                                                If strNICode = "" Then
                                                    ' Ignore
                                                Else
                                                    If (.Fields("strNICode").Value <> strNICode) Then

                                                        strNICodeLetter = strNICode.Substring(0, 1)
                                                        strNICode = .Fields("strNICode").Value

                                                        'Record new NI code details
                                                        objRTINILettersAndValues = New clsRTINILettersAndValues

                                                        With objRTINILettersAndValues
                                                            .NICodeLetter = strNICodeLetter
                                                            ' Uses the same pay rule as the first pass, except
                                                            ' that in the non-negative case it compares this
                                                            ' row's own tax period with the current pay's, not
                                                            ' the previous row's.
                                                            If dblNIGreater < 0 Then
                                                                If rsTemp.Fields("lngTaxWM").Value = vobjPay.TaxWM Then   'assign the current pay with the new NICode if this is the current pay
                                                                    .PaySubjectToNIC = dblNIGreater
                                                                Else
                                                                    .PaySubjectToNIC = dblPayMd
                                                                End If
                                                            Else
                                                                If rsTemp.Fields("lngTaxWM").Value = vobjPay.TaxWM Then
                                                                    .PaySubjectToNIC = dblPayMd
                                                                Else
                                                                    .PaySubjectToNIC = 0@
                                                                End If
                                                            End If
                                                            .GrossEarningsForNICsYTD = dblGrossForNICsYTDMd
                                                            .AtLEL = dblAtLELMd
                                                            .LELtoPT = dblLELtoPTMd
                                                            .PTtoUAP = dblPTtoUAPMd
                                                            .UAPtoUEL = dblUAPtoUELMd
                                                            .PTtoUEL = dblPTtoUELMd
                                                            .PTtoUEL = dblPTtoUELMd
                                                            .TotalEmpNIC = dblTotalEmpNICMd
                                                            .TotalEmpNICYTD = dblTotalEmpNICYTD
                                                            .EmpeeContribns = dblEmpeeContribnsMd
                                                            .EmpeeContribnsYTD = dblEmpeeContribnsYTDMd
                                                        End With

                                                        'Append new NI code details
                                                        colRTINILettersAndValuess.Append(objRTINILettersAndValues, "")

                                                        'Re-initialise accumulators
                                                        dblPayMd = 0@
                                                        dblGrossForNICsYTDMd = 0@
                                                        dblAtLELMd = 0@
                                                        dblLELtoPTMd = 0@
                                                        dblPTtoUAPMd = 0@
                                                        dblUAPtoUELMd = 0@
                                                        dblPTtoUELMd = 0@
                                                        dblTotalEmpNICMd = 0@
                                                        dblTotalEmpNICYTD = 0@
                                                        dblEmpeeContribnsMd = 0@
                                                        ' Only the record accumulators are cleared here. In
                                                        ' this pass, year-to-date contributions are built
                                                        ' directly in those accumulators rather than from
                                                        ' separate NI running totals.
                                                        dblEmpeeContribnsYTDMd = 0@

                                                    End If

                                                    If strNICode = .Fields("strNICode").Value Then
                                                        dblPayMd = .Fields("dblUP2LELEarn").Value + .Fields("dblLELToPriTEarn").Value + _
                                                                    .Fields("dblPriTToSecTEarn").Value + .Fields("dblSecT2UEL").Value + .Fields("dblAboveUELEarn").Value
                                                    End If
                                                    dblGrossForNICsYTDMd += dblPayMd
                                                    dblAtLELMd += .Fields("dblUP2LELEarn").Value
                                                    If modDeclarations.gobjGlobalData.STGreaterThanPT Then
                                                        dblLELtoPTMd += .Fields("dblLELToPriTEarn").Value
                                                        dblPTtoUAPMd = dblPTtoUAPMd + .Fields("dblPriTToSecTEarn").Value + .Fields("dblSecTToUAPEarn").Value
                                                    Else
                                                        dblLELtoPTMd = dblLELtoPTMd + .Fields("dblLELToSecTEarn").Value + .Fields("dblSecTToPriTEarn").Value
                                                        dblPTtoUAPMd += .Fields("dblPriTToUAPEarn").Value
                                                    End If
                                                    dblUAPtoUELMd += .Fields("dblUAP2UEL").Value
                                                    dblPTtoUELMd = dblPTtoUELMd + .Fields("dblPriTToSecTEarn").Value + .Fields("dblSecT2UEL").Value
                                                    dblNIGreater = .Fields("dblUP2LELEarn").Value + .Fields("dblLELToPriTEarn").Value + _
                                                                .Fields("dblPriTToSecTEarn").Value + .Fields("dblSecT2UEL").Value + .Fields("dblAboveUELEarn").Value
                                                    If .Fields("lngTaxWM").Value <> vobjPay.TaxWM Then
                                                        dblNIGreater = 0
                                                    End If
                                                    ' Employer period NI here is derived from the total:
                                                    ' dblNITotal minus employee NI, employer rebate and
                                                    ' employee refund, only for rows between the period
                                                    ' start and end, else 0. For example, 120 - 50 - 0 -
                                                    ' 2 = 68.
                                                    If (.Fields("lngTaxWM").Value >= vlngPeriodStart) And _
                                                       (.Fields("lngTaxWM").Value <= vlngPeriodEnd) Then
                                                        dblTotalEmpNICMd = .Fields("dblNITotal").Value - .Fields("dblNIEE").Value - .Fields("dblNIERRebate").Value - .Fields("dblNIEEReFund").Value
                                                    Else
                                                        dblTotalEmpNICMd = 0@
                                                    End If
                                                    ' The year-to-date employer figure adds the same
                                                    ' difference for every row regardless of period, so
                                                    ' rows outside the period still count toward the
                                                    ' year.
                                                    dblTotalEmpNICYTD = dblTotalEmpNICYTD + (.Fields("dblNITotal").Value - .Fields("dblNIEE").Value - .Fields("dblNIERRebate").Value) - .Fields("dblNIEEReFund").Value
                                                    If (.Fields("lngTaxWM").Value >= vlngPeriodStart) And _
                                                       (.Fields("lngTaxWM").Value <= vlngPeriodEnd) Then
                                                        ' Employee period NI is NIEE minus its rebate and
                                                        ' refund within the period bounds, else 0. The next
                                                        ' step adds the same net amount to the year-to-date
                                                        ' figure for every row.
                                                        dblEmpeeContribnsMd = .Fields("dblNIEE").Value - .Fields("dblNIEeRebate").Value - .Fields("dblNIEEReFund").Value
                                                    Else
                                                        dblEmpeeContribnsMd = 0@
                                                    End If
                                                    dblEmpeeContribnsYTDMd = dblEmpeeContribnsYTDMd + (.Fields("dblNIEE").Value - .Fields("dblNIEeRebate").Value) - .Fields("dblNIEEReFund").Value

                                                    strNICode = .Fields("strNICode").Value
                                                    strNICodeLetter = strNICode.Substring(0, 1)
                                                End If

                                                ' Uses the same look-ahead as the first pass, so
                                                ' rows without a code are skipped until one is
                                                ' found.
                                                .MoveNext()
                                                ' want to add only for every new letter
                                                If strNICode = "" Then
                                                    If Not .EOF Then
                                                        If IsDBNull(.Fields("strNICode").Value) Then
                                                            strNICode = ""
                                                        Else
                                                            strNICode = .Fields("strNICode").Value
                                                        End If
                                                    End If
                                                End If

                                            Loop

                                        End If

                                    End With

                                End If
                                Exit For
                            End If
                        End If
                    Next

                End If

                'If new pay with no other pay, then reset to zero
                If vcolPayNIs.Count = 0 Then
                    dblPayMd = 0@
                    dblGrossForNICsYTDMd = 0@
                    dblAtLELMd = 0@
                    dblLELtoPTMd = 0@
                    dblPTtoUAPMd = 0@
                    dblUAPtoUELMd = 0@
                    dblPTtoUELMd = 0@
                    dblTotalEmpNICMd = 0@
                    dblTotalEmpNICYTD = 0@
                    dblEmpeeContribnsMd = 0@
                    dblEmpeeContribnsYTDMd = 0@
                End If

                'Record new NI code details
                objRTINILettersAndValues = New clsRTINILettersAndValues

                ' The closing record holds whatever code is current after both passes. Its pay is
                ' the last row's band total unless it was cleared for being outside the current
                ' period or for an empty pay NI collection.
                With objRTINILettersAndValues
                    .NICodeLetter = strNICodeLetter
                    .PaySubjectToNIC = dblPayMd
                    .GrossEarningsForNICsYTD = dblGrossForNICsYTDMd
                    .AtLEL = dblAtLELMd
                    .LELtoPT = dblLELtoPTMd
                    .PTtoUAP = dblPTtoUAPMd
                    .UAPtoUEL = dblUAPtoUELMd
                    .PTtoUEL = dblPTtoUELMd
                    .TotalEmpNIC = dblTotalEmpNICMd
                    .TotalEmpNICYTD = dblTotalEmpNICYTD
                    .EmpeeContribns = dblEmpeeContribnsMd
                    .EmpeeContribnsYTD = dblEmpeeContribnsYTDMd
                End With

                'Append new NI code details
                colRTINILettersAndValuess.Append(objRTINILettersAndValues, "")

                'We now have all NIAmount elements for this employment for this FPS

                colRTINILettersAndValuess2 = New clsRTINILettersAndValuess

                'Summarise records with the same Letter Codes
                If colRTINILettersAndValuess.Count > 0 Then
                    ' Merges by letter. Each record is absorbed by the first entry already in the
                    ' second collection with the same letter, or else appended itself. Most
                    ' amounts are added, but TotalEmpNIC and EmpeeContribns take the later
                    ' record's value. For example, two A records with pay 100 and 80 and employer
                    ' period NI 10 and 12 merge to pay 180 and employer NI 12.
                    For Each objRTINILettersAndValues In colRTINILettersAndValuess.CollectionObj
                        blnSameLetters = False
                        For Each objRTINILettersAndValues2 In colRTINILettersAndValuess2.CollectionObj
                            If objRTINILettersAndValues.NICodeLetter = objRTINILettersAndValues2.NICodeLetter Then
                                With objRTINILettersAndValues2
                                    .NICodeLetter = objRTINILettersAndValues.NICodeLetter
                                    .PaySubjectToNIC = .PaySubjectToNIC + objRTINILettersAndValues.PaySubjectToNIC
                                    .GrossEarningsForNICsYTD = .GrossEarningsForNICsYTD + objRTINILettersAndValues.GrossEarningsForNICsYTD
                                    .AtLEL = .AtLEL + objRTINILettersAndValues.AtLEL
                                    .LELtoPT = .LELtoPT + objRTINILettersAndValues.LELtoPT
                                    .PTtoUAP = .PTtoUAP + objRTINILettersAndValues.PTtoUAP
                                    .UAPtoUEL = .UAPtoUEL + objRTINILettersAndValues.UAPtoUEL
                                    .PTtoUEL = .PTtoUEL + objRTINILettersAndValues.PTtoUEL
                                    .TotalEmpNIC = objRTINILettersAndValues.TotalEmpNIC
                                    .TotalEmpNICYTD = .TotalEmpNICYTD + objRTINILettersAndValues.TotalEmpNICYTD
                                    .EmpeeContribns = objRTINILettersAndValues.EmpeeContribns
                                    .EmpeeContribnsYTD = .EmpeeContribnsYTD + objRTINILettersAndValues.EmpeeContribnsYTD
                                End With
                                blnSameLetters = True
                                Exit For
                            End If
                        Next
                        ' The record object itself is appended, so a later record with the same
                        ' letter adds into that object.
                        If blnSameLetters = False Then      'Prevents duplicate
                            colRTINILettersAndValuess2.Append(objRTINILettersAndValues, "")
                        End If
                    Next

                    'Read each and write the NILetters and Values in FPSs
                    For Each objRTINILettersAndValues2 In colRTINILettersAndValuess2.CollectionObj
                        With objRTINILettersAndValues2

                            If strNICodeLettersAllowed.Contains(.NICodeLetter) Then
                                strNICodeNew = strPensionTypesCSL
                            Else
                                strNICodeNew = ""
                            End If

                            ' Letter X is not written to the FPS, but its amounts are still added
                            ' to the log totals below. AtLEL is passed through Int, which rounds
                            ' toward negative infinity, so 123.75 becomes 123.
                            If .NICodeLetter <> "X" Then
                                ' Create the FPS for each NI Code letter
                                CreateFPSEmploymentNILettersAndValuesSave(rxdocGovTalk, _
                                        xeleEmployment, .NICodeLetter, strNICodeNew, .PaySubjectToNIC, _
                                        .GrossEarningsForNICsYTD, Int(.AtLEL), .LELtoPT, .PTtoUAP, _
                                        .UAPtoUEL, .PTtoUEL, .TotalEmpNIC, .TotalEmpNICYTD, .EmpeeContribns, .EmpeeContribnsYTD)
                            End If

                            ' The log totals build up across calls. Each merged letter adds its
                            ' year-to-date and period employer and employee NI to the global
                            ' totals, and each sum is stored through FormatString with a
                            ' two-decimal pattern.
                            If Not modDeclarations.gobjGlobalData.RTILogTotals Is Nothing Then
                                modDeclarations.gobjGlobalData.RTILogTotals.FPSYTDErNI = FormatString(modDeclarations.gobjGlobalData.RTILogTotals.FPSYTDErNI + .TotalEmpNICYTD, "################0.00")
                                modDeclarations.gobjGlobalData.RTILogTotals.FPSYTDEeNI = FormatString(modDeclarations.gobjGlobalData.RTILogTotals.FPSYTDEeNI + .EmpeeContribnsYTD, "################0.00")
                                modDeclarations.gobjGlobalData.RTILogTotals.FPSTPEeNI = FormatString(modDeclarations.gobjGlobalData.RTILogTotals.FPSTPEeNI + .EmpeeContribns, "################0.00")
                                modDeclarations.gobjGlobalData.RTILogTotals.FPSTPErNI = FormatString(modDeclarations.gobjGlobalData.RTILogTotals.FPSTPErNI + .TotalEmpNIC, "################0.00")
                            End If

                        End With
                    Next
                Else
                    ' With no records to merge, the accumulators are written directly under the
                    ' last code letter seen, with the same letter-list check and log-total updates
                    ' as the merged path.
                    If strNICodeLettersAllowed.Contains(strNICodeLetter) Then
                        strNICodeNew = strPensionTypesCSL
                    Else
                        strNICodeNew = ""
                    End If

                    CreateFPSEmploymentNILettersAndValuesSave(rxdocGovTalk, _
                            xeleEmployment, strNICodeLetter, strNICodeNew, dblPayMd, _
                            dblGrossForNICsYTDMd, Int(dblAtLELMd), dblLELtoPTMd, dblPTtoUAPMd, _
                            dblUAPtoUELMd, dblPTtoUELMd, dblTotalEmpNICMd, dblTotalEmpNICYTD, dblEmpeeContribnsMd, dblEmpeeContribnsYTDMd)

                    If Not modDeclarations.gobjGlobalData.RTILogTotals Is Nothing Then
                        modDeclarations.gobjGlobalData.RTILogTotals.FPSYTDErNI = FormatString(modDeclarations.gobjGlobalData.RTILogTotals.FPSYTDErNI + dblTotalEmpNICYTD, "################0.00")
                        modDeclarations.gobjGlobalData.RTILogTotals.FPSYTDEeNI = FormatString(modDeclarations.gobjGlobalData.RTILogTotals.FPSYTDEeNI + dblEmpeeContribnsYTDMd, "################0.00")
                        modDeclarations.gobjGlobalData.RTILogTotals.FPSTPEeNI = FormatString(modDeclarations.gobjGlobalData.RTILogTotals.FPSTPEeNI + dblEmpeeContribnsMd, "################0.00")
                        modDeclarations.gobjGlobalData.RTILogTotals.FPSTPErNI = FormatString(modDeclarations.gobjGlobalData.RTILogTotals.FPSTPErNI + dblTotalEmpNICMd, "################0.00")
                    End If
                End If

            End If

        Catch ex As Exception

            blnOK = False

            With Err
                ' Error sources reported as NORSAVEL are relabelled with this module and method
                ' name before the message is shown. The function then returns False.
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
                End If

                DisplayErrorMessage(Err)
            End With

        Finally
            ' Assigned in Finally so the flag is returned both on success and after an error.
            CreateFPSEmploymentNILettersAndValues = blnOK
        End Try

    End Function

End Module
