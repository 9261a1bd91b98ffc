' Builds one company's year-end P14 records from a recordset of per-employee payroll rows, turning
' each row into a clsP14XML appended to the caller's collection while adding company totals and
' statutory payment totals into the ByRef arguments. Rows for the same employee are recognised
' only when they are adjacent: the first row carries tax, taxable pay and student loan, and later
' rows carry zeros plus running sums of statutory payments. Checks report through the Validate and
' EOY validation helpers, which are handed rlngValidationCount, and the function returns True only
' if that count is zero at the end. It also writes ECON and cessation date onto the shared
' gobjGlobalData year-end header, and shows a progress form while the rows are processed.
Partial Module modFBI

    ''' <summary>
    '''Purpose : Builds a records collection for the P14 Records
    ''' Copes with any tranition at tax week 52 or month 12 by only
    ''' printing one row for a 1718 record, it re writes them together.
    ''' </summary>
    ''' <remarks>
    ''' Date       Change
    ''' 13.12.17	bug 7314 Re-write as it bore no resemblence to a p14
    ''' 01.01.18 bug 7314 Rewrite
    ''' </remarks>
    Public Function BuildP14Collection(ByRef rcolP14XMLs As clsP14XMLs, _
                                        ByRef rdblSummaryTotalNIC As Double, _
                                        ByRef rdblSummaryNICRebates As Double, _
                                        ByRef rdblSummaryP14Tax As Double, _
                                        ByRef rdblSummaryStudentLoan As Double, _
                                        ByRef rP14RecordCount As Integer, _
                                        ByRef rdblSummaryTotalNIRefund As Double, _
                                        ByRef rdblSAP As Double, _
                                        ByRef rdblSMP As Double, _
                                        ByRef rdblOSPP As Double, _
                                        ByRef rdblASPP As Double, _
                                        ByRef rdblSSP As Double, _
                                        ByRef rlngValidationCount As Integer, _
                                   ByVal vlngPKCompany As Integer) As Boolean
        '------------------------------------------------------------------------------------
        'Builds a records collection of P14 records
        '------------------------------------------------------------------------------------
        On Error GoTo BuildP14Collection_Error

        'Variables used to aggregate data into collections
        Dim dblEmpStudentLoan As Double
        Dim dblEmpTaxablePay As Double
        Dim dblEmpTotalTax As Double
        ' Counts processed rows. It drives the progress bar and gives each appended record its
        ' collection key, so it rises once per row, not once per employee.
        Dim lngPrevEmpNumber As Integer
        Dim dblSMP As Double
        Dim dblSSP As Double
        Dim dblOSPP As Double
        Dim dblASPP As Double
        Dim dblSAP As Double
        ' Holds the previous row's employee key, which is compared with the current row to detect
        ' repeat rows. It starts at 0, so a first row whose key is 0 would be treated as a repeat.
        Dim lngStaffType As Integer
        Dim lnCountEmps As Integer
        Dim objEmployees As VELRERIX.clsEmployees
        Dim objLUPayFrequencys As VELRERIX.clsLUPayFrequencys
        Dim objXMLfield As clsP14XML
        Dim rs As ADODB.Recordset
        Dim strForename1 As String = ""
        Dim strForename2 As String = ""
        Dim frmProgress As frmProgress

        ' The recordset is created here so BuildP14Recordset can fill it, and so both the normal
        ' exit and the error handler can close it.
        rs = New ADODB.Recordset
        frmProgress = New frmProgress

        With frmProgress
            System.Windows.Forms.Application.DoEvents()
            .Show()
            .Text = "Building XML"
            .lblInfo.Text = "Building XML"
            ' The range 0 to 100 only holds until the loop starts, when the maximum is reset to
            ' the row count.
            .prgProgress.Minimum = 0
            .prgProgress.Maximum = 100
            .prgProgress.Value = 1
            System.Windows.Forms.Application.DoEvents()
        End With

        ' Or does not short-circuit in VB, so BuildP14Recordset always runs and fills rs even when
        ' CISDeductions alone lets the build continue.
        If BuildP14Recordset(rs, vlngPKCompany) = True Or gobjGlobalData.CISDeductions = True Then
            System.Windows.Forms.Application.DoEvents()
            frmProgress.prgProgress.Maximum = rs.RecordCount
            ' This provisional True can be overwritten by the summary lookup. It is set again from
            ' rlngValidationCount once the loop ends.
            BuildP14Collection = True

            While Not rs.EOF

                ' A new object is created for every row, so no values carry over from the previous
                ' record except through the local running sums.
                objXMLfield = New clsP14XML

                'Increment the progress meter.
                lngPrevEmpNumber = lngPrevEmpNumber + 1

                System.Windows.Forms.Application.DoEvents()
                frmProgress.prgProgress.Value = lngPrevEmpNumber

                With objXMLfield

                    ' Previous-employment figures are copied and validated on every row, including
                    ' repeat rows. Each is capped at 100000000 and must not be negative.
                    .PKEmployee = rs.Fields("lngPKEmployee").Value
                    .PrevEmpTax = rs.Fields("dblP45Tax").Value
                    ValidateFieldLength(.PrevEmpTax, "Previous Employment Tax Exceeds ", objXMLfield.PKEmployee, rlngValidationCount, 100000000)
                    ValidateNegativeValue(.PrevEmpTax, "Negative value for Previous Employment Tax", objXMLfield.PKEmployee, rlngValidationCount)

                    .PrevEmpTaxablePay = rs.Fields("dblP45GP").Value
                    ValidateFieldLength(.PrevEmpTaxablePay, "Previous Employment Taxable pay Exceeds ", objXMLfield.PKEmployee, rlngValidationCount, 100000000)
                    ValidateNegativeValue(.PrevEmpTaxablePay, "Negative value for Previous Employment Taxable Pay", objXMLfield.PKEmployee, rlngValidationCount)

                    ' This test and the one below it both run before lngStaffType is updated, so
                    ' within one row they always agree on whether the row is a repeat.
                    If .PKEmployee <> lngStaffType Then
                        'First time employee record found
                        rP14RecordCount = rP14RecordCount + 1

                        'Need to check if more than one NI tax week record as this requires a different format.
                        If IsDBNull(rs.Fields("MaxoflngTaxWm").Value) Then
                            ' A null maximum tax week means the row has no pay data. Setting the
                            ' count to 0 sends it down the zero-value branch below.
                            lnCountEmps = 0
                        Else
                            ' The NI code count is only looked up for rows with pay data, because
                            ' it decides where this employment's tax figures come from.
                            lnCountEmps = gobjVELRERIX.TorteTecSelectCountNICodesForEmployee(objXMLfield.PKEmployee)
                        End If

                        ' An employee with more than one NI code takes tax, taxable pay and
                        ' student loan from TorteTecSelectFBISummary instead of this row. The
                        ' function result is overwritten here but is reset from
                        ' rlngValidationCount at the end.
                        If lnCountEmps > 1 Then

                            ' The three locals passed here are then read as the employee's student
                            ' loan, tax and taxable pay, instead of the row's summed columns.
                            BuildP14Collection = gobjVELRERIX.TorteTecSelectFBISummary(objXMLfield.PKEmployee, _
                                                                            dblEmpStudentLoan, dblEmpTotalTax, dblEmpTaxablePay)

                            With objXMLfield
                                .ThisEmpStudentLoan = dblEmpStudentLoan
                                .ThisEmpTax = dblEmpTotalTax
                                ValidateFieldLength(dblEmpTotalTax, "This Employment Tax Exceeds ", objXMLfield.PKEmployee, rlngValidationCount, 100000000)
                                ValidateNegativeValue(dblEmpTotalTax + objXMLfield.PrevEmpTaxablePay, "Negative value for This Employment Tax", objXMLfield.PKEmployee, rlngValidationCount)
                                .ThisEmpTaxablePay = dblEmpTaxablePay
                                ValidateNegativeValue(dblEmpTaxablePay, "Negative value for This Employment Taxable Pay", objXMLfield.PKEmployee, rlngValidationCount)
                                ValidateFieldLength(dblEmpTaxablePay, "This Employment Total Taxable Pay Exceeds ", objXMLfield.PKEmployee, rlngValidationCount, 100000000)

                                ' Clearing the locals keeps one multi-code employee's figures from
                                ' being reused for the next one if a later lookup leaves them
                                ' unchanged.
                                dblEmpStudentLoan = 0
                                dblEmpTotalTax = 0
                                dblEmpTaxablePay = 0
                            End With
                        Else
                            If IsDBNull(rs.Fields("MaxoflngTaxWm").Value) Then
                                ' A first row with no pay data contributes zero tax, taxable pay
                                ' and student loan.
                                .ThisEmpStudentLoan = 0
                                .ThisEmpTax = 0
                                .ThisEmpTaxablePay = 0
                            Else
                                ' A single-code first row takes its figures directly from the
                                ' row's summed columns.
                                .ThisEmpStudentLoan = rs.Fields("SumOfdblSLoanDedn").Value
                                ValidateNegativeValue(.ThisEmpStudentLoan, "Negative value for This Employment Student Loan", objXMLfield.PKEmployee, rlngValidationCount)
                                .ThisEmpTax = rs.Fields("SumOfdblTax").Value
                                ValidateFieldLength(CDbl(.ThisEmpTax) + CDbl(.PrevEmpTaxablePay), "This Employment Tax Exceeds ", objXMLfield.PKEmployee, rlngValidationCount, 100000000)
                                ValidateNegativeValue(CDbl(.ThisEmpTax) + CDbl(.PrevEmpTaxablePay), "Negative value for This Employment Tax", objXMLfield.PKEmployee, rlngValidationCount)
                                .ThisEmpTaxablePay = rs.Fields("SumOfdblTaxGrs").Value
                                ValidateFieldLength(.ThisEmpTaxablePay, "This Employment Total Taxable Pay Exceeds ", objXMLfield.PKEmployee, rlngValidationCount, 100000000)
                                ValidateNegativeValue(.ThisEmpTaxablePay, "Negative value for This Employment Taxable Pay", objXMLfield.PKEmployee, rlngValidationCount)
                            End If

                        End If
                    Else
                        '2nd and subsequent Appearance aggregate the data
                        .ThisEmpStudentLoan = 0
                        ' Repeat rows are zeroed so the employee's tax and student loan enter the
                        ' summary totals only once.
                        .ThisEmpTax = 0
                        .ThisEmpTaxablePay = 0
                    End If

                    If .PKEmployee = lngStaffType Then
                        '2nd and subsequent appearance, aggregate the statutory payments
                        dblSMP = dblSMP + rs.Fields("SumOfdblSMP").Value
                        ValidateNegativeValue(dblSMP, "Negative value for SMP", objXMLfield.PKEmployee, rlngValidationCount)
                        dblSSP = dblSSP + rs.Fields("SumOfdblSSP").Value
                        ValidateNegativeValue(dblSSP, "Negative value for SSP", objXMLfield.PKEmployee, rlngValidationCount)
                        dblOSPP = dblOSPP + rs.Fields("SumOfdblOSPP").Value
                        ValidateNegativeValue(dblOSPP, "Negative value for OSPP", objXMLfield.PKEmployee, rlngValidationCount)
                        dblASPP = dblASPP + rs.Fields("SumOfdblASPP").Value
                        ValidateNegativeValue(dblASPP, "Negative value for ASPP", objXMLfield.PKEmployee, rlngValidationCount)
                        dblSAP = dblSAP + rs.Fields("SumOfdblSAP").Value
                        ValidateNegativeValue(dblSAP, "Negative value for SAP", objXMLfield.PKEmployee, rlngValidationCount)

                        objXMLfield.SMP = dblSMP
                        objXMLfield.SSP = dblSSP
                        objXMLfield.SAP = dblSAP
                        objXMLfield.ASPP = dblASPP
                        objXMLfield.OSPP = dblOSPP
                    Else
                        'First time employee record found, take this record's values
                        If IsDBNull(rs.Fields("MaxoflngTaxWm").Value) Then
                            ' A new employee with no pay data starts every statutory sum at zero,
                            ' so nothing carries over from the previous employee.
                            objXMLfield.SMP = 0
                            objXMLfield.SSP = 0
                            objXMLfield.OSPP = 0
                            objXMLfield.ASPP = 0
                            objXMLfield.SAP = 0

                            dblSMP = .SMP
                            dblSSP = .SSP
                            dblASPP = .ASPP
                            dblOSPP = .OSPP
                            dblSAP = .SAP
                        Else
                            objXMLfield.SMP = rs.Fields("SumOfdblSMP").Value
                            ValidateNegativeValue(.SMP, "Negative value for SMP", objXMLfield.PKEmployee, rlngValidationCount)
                            objXMLfield.SSP = rs.Fields("SumOfdblSSP").Value
                            ValidateNegativeValue(.SSP, "Negative value for SSP", objXMLfield.PKEmployee, rlngValidationCount)
                            objXMLfield.OSPP = rs.Fields("SumOfdblOSPP").Value
                            ValidateNegativeValue(.OSPP, "Negative value for OSPP", objXMLfield.PKEmployee, rlngValidationCount)
                            objXMLfield.ASPP = rs.Fields("SumOfdblASPP").Value
                            ValidateNegativeValue(.ASPP, "Negative value for ASPP", objXMLfield.PKEmployee, rlngValidationCount)
                            objXMLfield.SAP = rs.Fields("SumOfdblSAP").Value
                            ValidateNegativeValue(.SAP, "Negative value for SAP", objXMLfield.PKEmployee, rlngValidationCount)

                            dblSMP = .SMP
                            dblSSP = .SSP
                            dblASPP = .ASPP
                            dblOSPP = .OSPP
                            dblSAP = .SAP
                        End If
                    End If

                    ' Recording this key after both tests lets the next row be compared with this
                    ' one.
                    lngStaffType = objXMLfield.PKEmployee

                    If IsDBNull(rs.Fields("MaxoflngTaxWm").Value) Then
                        ' Without pay data every NI band, rebate, refund and payable amount is
                        ' zero. The table letter then comes from the employee's own NI code field.
                        objXMLfield.AtLEL = 0
                        objXMLfield.PTtoUAP = 0
                        objXMLfield.UAPtoUEL = 0
                        objXMLfield.LELtoPT = 0
                        objXMLfield.RebateForBoth = 0
                        objXMLfield.RebateForEmployee = 0
                        objXMLfield.RefundEE = 0
                        objXMLfield.RefundER = 0
                        objXMLfield.PayableByBoth = 0
                        objXMLfield.PayableByEmployee = 0

                        objXMLfield.TableLetter = Left(rs.Fields("strEmpNiCode").Value, 1)

                        ' The week-53 indicator is the string "0" unless pay data shows a tax week
                        ' beyond 52.
                        objXMLfield.ThisEmpWeek53Indicator = "0"
                    Else
                        ' Each NI earnings band is passed through TruncateDecimalPlaces with 0
                        ' places before it is stored and checked for a negative value.
                        objXMLfield.AtLEL = TruncateDecimalPlaces(rs.Fields("SumOfdblUP2LELEarn").Value, 0)
                        ValidateNegativeValue(.AtLEL, "Negative value for At LEL", objXMLfield.PKEmployee, rlngValidationCount)
                        objXMLfield.PTtoUAP = TruncateDecimalPlaces(rs.Fields("SUMOFDBLPriTToUAPEarn").Value, 0)
                        ValidateNegativeValue(.PTtoUAP, "Negative value for PT to UAP", objXMLfield.PKEmployee, rlngValidationCount)
                        objXMLfield.UAPtoUEL = TruncateDecimalPlaces(rs.Fields("SumOfdblUAP2UEL").Value, 0)
                        ValidateNegativeValue(.UAPtoUEL, "Negative value for UAP to UEL", objXMLfield.PKEmployee, rlngValidationCount)
                        ' LEL to PT is the sum of two band columns: LEL to secondary threshold and
                        ' secondary to primary threshold.
                        objXMLfield.LELtoPT = TruncateDecimalPlaces(rs.Fields("SUMOFDBLLELToSecTEarn").Value + rs.Fields("SUMOFDBLSecTToPriTEarn").Value, 0)
                        ValidateNegativeValue(.LELtoPT, "Negative value for LEL to PT", objXMLfield.PKEmployee, rlngValidationCount)
                        ' Combined rebate adds the employee and employer rebates, for example 50 +
                        ' 30 = 80.
                        objXMLfield.RebateForBoth = CDbl(rs.Fields("SumOfdblNIEeRebate").Value) + CDbl(rs.Fields("SumOfdblNIErRebate").Value)
                        objXMLfield.RebateForEmployee = rs.Fields("SumOfdblNIEeRebate").Value
                        objXMLfield.RefundEE = rs.Fields("SumOfdblNIEeRefund").Value
                        objXMLfield.RefundER = rs.Fields("SumOfdblNIErRefund").Value
                        ' Payable by both is NI total minus combined rebate and both refunds, for
                        ' example 1000 - 80 - 10 - 20 = 890. Payable by employee subtracts only
                        ' the employee rebate and refund, for example 400 - 50 - 10 = 340.
                        objXMLfield.PayableByBoth = rs.Fields("SumOfdblNITotal").Value - CDbl(.RebateForBoth) - CDbl(.RefundEE) - CDbl(.RefundER)
                        objXMLfield.PayableByEmployee = rs.Fields("SumOfdblNIEE").Value - CDbl(.RebateForEmployee) - CDbl(.RefundEE)
                        objXMLfield.TableLetter = Left(rs.Fields("strNICode").Value, 1)

                        If rs.Fields("MaxoflngTaxWM").Value > 52 Then
                            ' When the highest tax week is above 52, the indicator holds that week
                            ' number itself (for example 53), not a flag.
                            objXMLfield.ThisEmpWeek53Indicator = rs.Fields("MaxoflngTaxWM").Value
                        Else
                            objXMLfield.ThisEmpWeek53Indicator = "0"
                        End If

                    End If

                    'non pay data, need to denote one off occurance

                    If rs.Fields("dtmDOB").Value <> #1/1/1800# Then
                        ' 1/1/1800 marks a date of birth that is not held. It is replaced by
                        ' 1/1/1901, and any other value is copied unchanged.
                        objXMLfield.DOB = rs.Fields("dtmDOB").Value
                    Else
                        If rs.Fields("dtmDOB").Value = #1/1/1800# Then
                            objXMLfield.DOB = #1/1/1901#
                        End If
                    End If

                    objXMLfield.EmployeeAddressLine1 = rs.Fields("strAddress1").Value
                    objXMLfield.EmployeeAddressLine2 = rs.Fields("strAddress2").Value
                    objXMLfield.EmployeeAddressLine3 = rs.Fields("strAddress3").Value
                    objXMLfield.EmployeeAddressLine4 = rs.Fields("strAddress4").Value

                    If IsDBNull(rs.Fields("strPostcode").Value) Then
                        ' A null postcode becomes an empty string. The four address lines are
                        ' copied as they stand.
                        objXMLfield.EmployeePostcode = ""
                    Else
                        objXMLfield.EmployeePostcode = rs.Fields("strPostcode").Value
                    End If

                    objXMLfield.EmployeeCountry = ""

                    objXMLfield.Title = rs.Fields("strTitle").Value

                    ' GetForenames splits the forenames field into the two locals, which are
                    ' declared outside the loop and reused for every row.
                    GetForenames(rs.Fields("strForenames").Value, strForename1, strForename2)

                    objXMLfield.Forename1 = strForename1
                    objXMLfield.Forename2 = strForename2

                    'Sex
                    If rs.Fields("lngGender").Value = qgGenderEnum.qgGenderMale Then
                        ' Only the male enum value gives "male", so any other gender value,
                        ' including unexpected ones, is written as "female".
                        objXMLfield.Sex = "male"
                    Else
                        objXMLfield.Sex = "female"
                    End If

                    ' NI numbers starting with "TN" are not copied, so NINO keeps whatever the new
                    ' object starts with.
                    If Left(rs.Fields("strNINumber").Value, 2) <> "TN" Then
                        objXMLfield.NINO = rs.Fields("strNINumber").Value
                    End If

                    objXMLfield.Surname = rs.Fields("strSurname").Value


                    ' When all four NI bands and the payable-by-both amount are zero, the table
                    ' letter is forced to "X". This overrides the letter set above and affects the
                    ' ECON and SCON choices below.
                    If objXMLfield.PTtoUAP = 0 And _
                   objXMLfield.AtLEL = 0 And _
                   objXMLfield.UAPtoUEL = 0 And _
                   objXMLfield.LELtoPT = 0 And _
                   objXMLfield.PayableByBoth = 0 Then

                        objXMLfield.TableLetter = "X"

                    End If

                    ' For table letters in this list with a non-empty ECON, the company-wide
                    ' header ECON is set to "E" plus the ECON and its suffix. Later qualifying
                    ' rows overwrite earlier ones.
                    If InStr("DEFGSNOHKVCL", objXMLfield.TableLetter) > 0 Then
                        If Len(rs.Fields("strECON").Value) > 0 Then
                            gobjGlobalData.EndOfYearHeader.ECON = "E" & rs.Fields("strECON").Value & rs.Fields("strECONSuffix").Value
                        End If
                    End If

                    ' Empty values and the two placeholder dates are skipped. Otherwise the shared
                    ' header's cessation date is overwritten, so the last qualifying row wins.
                    If Len(rs.Fields("dtmCessationDate").Value) > 0 And _
                   rs.Fields("dtmCessationDate").Value <> #1/1/1800# And _
                   rs.Fields("dtmCessationDate").Value <> CDate("30/12/1899") Then
                        gobjGlobalData.EndOfYearHeader.CessationDate = rs.Fields("dtmCessationDate").Value
                    End If

                    ' The cutoff is Left("2018-04-05", 4) - 1 & "/04/05", which gives 2017/04/05.
                    ' Only join dates after it give a start date.
                    If CDate(rs.Fields("dtmJoinDate").Value) > CType(Left("2018-04-05", 4) - 1 & "/04/05", Date) Then
                        'v1.19 BG1386
                        objXMLfield.ThisEmpStartDate = CDate(rs.Fields("dtmJoinDate").Value)

                        ' The start date is first stored as a Date, then replaced by the text that
                        ' modGeneric.FormatString returns for the "yyyy-mm-dd" pattern.
                        objXMLfield.ThisEmpStartDate = modGeneric.FormatString(objXMLfield.ThisEmpStartDate, "yyyy-mm-dd")
                    End If

                    ' The cutoff here is 2018/04/06. Leave dates before it set an end date, which
                    ' is formatted the same way as the start date.
                    If CDate(rs.Fields("dtmLeaveDate").Value) < CType(Left("2018-04-05", 4) & "/04/06", Date) Then
                        objXMLfield.ThisEmpEndDate = CDate(rs.Fields("dtmLeaveDate").Value)
                        objXMLfield.ThisEmpEndDate = modGeneric.FormatString(objXMLfield.ThisEmpEndDate, "yyyy-mm-dd")
                    End If

                    ' A cumulative tax basis gives the Null W1/M1 indicator. Otherwise the
                    ' indicator depends on pay frequency, taken from the row when present or else
                    ' read from the employee and pay frequency entities.
                    If rs.Fields("blnCumulativeTaxBasis").Value = True Then
                        objXMLfield.ThisEmpW1M1Indicator = modEnums.GovW1M1Ind.GovW1M1IndNull
                    Else
                        If IsDBNull(rs.Fields("FirstOfstrPayFrequency").Value) Then
                            objEmployees = New VELRERIX.clsEmployees
                            ' The fallback reads the employee by key, then uses the first
                            ' employee's pay frequency key to read the first pay frequency entry.
                            ' If either read returns False, the indicator is not set.
                            If gobjVELRERIX.TorteTecSelectEntity("Employee", _
                                                                objXMLfield.PKEmployee, _
                                                                objEmployees) Then

                                objLUPayFrequencys = New VELRERIX.clsLUPayFrequencys
                                If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", _
                                                                  objEmployees(1).FKLUPayFrequency, _
                                                                  objLUPayFrequencys) Then


                                    ' Monthly or longer frequencies give the month indicator, and
                                    ' weekly, 2-weekly and 4-weekly give the week indicator. Any
                                    ' other text leaves the indicator unset.
                                    Select Case objLUPayFrequencys(1).PayFrequency
                                        Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                                            objXMLfield.ThisEmpW1M1Indicator = modEnums.GovW1M1Ind.GovW1M1IndMonth

                                        Case "Weekly", "2-weekly", "4-weekly"
                                            objXMLfield.ThisEmpW1M1Indicator = modEnums.GovW1M1Ind.GovW1M1IndWeek
                                    End Select
                                End If
                            End If

                        Else
                            Select Case rs.Fields("FirstOfstrPayFrequency").Value
                                Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                                    objXMLfield.ThisEmpW1M1Indicator = modEnums.GovW1M1Ind.GovW1M1IndMonth

                                Case "Weekly", "2-weekly", "4-weekly"
                                    objXMLfield.ThisEmpW1M1Indicator = modEnums.GovW1M1Ind.GovW1M1IndWeek
                            End Select

                        End If

                    End If

                    ' Widows and orphans is always written as the fixed text "0.00".
                    objXMLfield.ThisEmpWidowsAndOrphans = "0.00"

                    ' Total tax is this employment's tax plus previous employment tax, for example
                    ' 1200 + 300 = 1500. Total taxable pay is built the same way on the next
                    ' lines.
                    objXMLfield.TotalTax = CDbl(objXMLfield.ThisEmpTax) + CDbl(objXMLfield.PrevEmpTax)
                    ValidateFieldLength(objXMLfield.TotalTax, "Total Tax Exceeds ", objXMLfield.PKEmployee, rlngValidationCount, 100000000)

                    objXMLfield.TotalTaxablePay = CDbl(objXMLfield.PrevEmpTaxablePay) + CDbl(objXMLfield.ThisEmpTaxablePay)
                    ValidateFieldLength(objXMLfield.TotalTaxablePay, "Total Taxable Pay Exceeds ", objXMLfield.PKEmployee, rlngValidationCount, 100000000)

                    objXMLfield.WkNo = rs.Fields("strStaffNo").Value

                    ' With pay data, the last tax code from the pay rows is preferred and the
                    ' current code is used when it is null. Without pay data, only the current
                    ' code is used.
                    If Not IsDBNull(rs.Fields("MaxoflngTaxWm").Value) Then
                        If rs.Fields("blnP38Sdeclaration").Value = False Then
                            If IsDBNull(rs.Fields("LastOfstrTaxCode").Value) Then
                                objXMLfield.ThisEmpTaxCode = rs.Fields("strCurTaxCode").Value
                            Else
                                objXMLfield.ThisEmpTaxCode = rs.Fields("LastOfstrTaxCode").Value
                            End If
                        Else
                            ' With a P38S declaration, a tax code is written only when total tax
                            ' is above zero. Otherwise ThisEmpTaxCode keeps the object's starting
                            ' value.
                            If objXMLfield.TotalTax > 0 Then
                                If IsDBNull(rs.Fields("LastOfstrTaxCode").Value) Then
                                    objXMLfield.ThisEmpTaxCode = rs.Fields("strCurTaxCode").Value
                                Else
                                    objXMLfield.ThisEmpTaxCode = rs.Fields("LastOfstrTaxCode").Value
                                End If

                            End If
                        End If
                    Else
                        If rs.Fields("blnP38Sdeclaration").Value = False Then
                            objXMLfield.ThisEmpTaxCode = rs.Fields("strCurTaxCode").Value
                        Else
                            If objXMLfield.TotalTax > 0 Then
                                objXMLfield.ThisEmpTaxCode = rs.Fields("strCurTaxCode").Value
                            End If
                        End If

                    End If

                    ' Letters F, G and S get "S" plus the SCON company number and suffix. The
                    ' other listed letters get an empty SCON, and unlisted letters leave it
                    ' unchanged.
                    Select Case objXMLfield.TableLetter
                        Case "A", "B", "C", "J", "X", "c", "D", "E", "L"
                            objXMLfield.SCON = ""

                        Case "F", "G", "S"
                            objXMLfield.SCON = "S" & rs.Fields("strSCONCOMP").Value & rs.Fields("strSCONCOMPSuffix").Value

                    End Select


                    ' ValidateNI is given the table letter, both payable amounts and the PT to UAP
                    ' band, so it sees the letter after any change to "X".
                    ValidateNI(objXMLfield.TableLetter, objXMLfield.PayableByBoth, _
                               objXMLfield.PayableByEmployee, objXMLfield.PKEmployee, rlngValidationCount, objXMLfield.PTtoUAP)


                    ' Tax above taxable pay is only reported when previous tax is smaller than the
                    ' excess. For example, tax 500 and taxable pay 300 give an excess of 200:
                    ' previous tax 150 is reported, but 250 is not.
                    If CDbl(objXMLfield.ThisEmpTax) > CDbl(objXMLfield.ThisEmpTaxablePay) Then
                        If objXMLfield.PrevEmpTax < objXMLfield.ThisEmpTax - objXMLfield.ThisEmpTaxablePay Then
                            CreateEOYValidation("Tax must not be greater than taxable Pay", objXMLfield.PKEmployee, rlngValidationCount)
                        End If
                    End If

                    'v1.11S bug 764
                    'summary totals
                    rdblSummaryTotalNIC = rdblSummaryTotalNIC + objXMLfield.PayableByBoth
                    ' NI, rebate and refund totals add every row. Tax and student loan add only
                    ' first rows, because repeat rows were zeroed above.
                    rdblSummaryNICRebates = rdblSummaryNICRebates + objXMLfield.RebateForBoth
                    rdblSummaryTotalNIRefund = rdblSummaryTotalNIRefund + objXMLfield.RefundEE + objXMLfield.RefundER ' added for v1.27 BUG 6282
                    rdblSummaryP14Tax = rdblSummaryP14Tax + objXMLfield.ThisEmpTax
                    rdblSummaryStudentLoan = rdblSummaryStudentLoan + objXMLfield.ThisEmpStudentLoan

                    If Not IsDBNull(rs.Fields("MaxoflngTaxWm").Value) Then
                        ' Statutory totals add each row's own column values, not the running sums
                        ' stored on the record, so every row is counted once. Rows without pay
                        ' data add nothing.
                        rdblSAP = rdblSAP + rs.Fields("SumOfdblSAP").Value
                        rdblSMP = rdblSMP + rs.Fields("SumOfdblSMP").Value
                        rdblSSP = rdblSSP + rs.Fields("SumOfdblSSP").Value
                        rdblOSPP = rdblOSPP + rs.Fields("SumOfdblOSPP").Value
                        rdblASPP = rdblASPP + rs.Fields("SumOfdblASPP").Value
                    End If


                End With


                'Add record to collection
                rcolP14XMLs.Append(objXMLfield, CStr(lngPrevEmpNumber))

                ' Without this call the loop would never reach EOF.
                rs.MoveNext()
            End While

            'v1.15 BUG 5315 Add validation for SMP / OSPP Recovered & Compensation
            If GetSMPRecovered() > CDbl(modGeneric.FormatString(rdblSMP, mstr_CURRENCY_FORMAT)) Then
                ' These company-level checks add to the count directly and log against a new,
                ' empty employee object with the current company's key.
                rlngValidationCount = rlngValidationCount + 1
                InsertEOYValidation(New VELRERIX.clsEmployee, gobjGlobalData.CurrentCompany.PKCompany, "SMP recovered cannot be greater than total SMP")
            End If

            If GetOSPPRecovered() > CDbl(modGeneric.FormatString(rdblOSPP, mstr_CURRENCY_FORMAT)) Then
                rlngValidationCount = rlngValidationCount + 1
                InsertEOYValidation(New VELRERIX.clsEmployee, gobjGlobalData.CurrentCompany.PKCompany, "OSPP recovered cannot be greater than total SPP")
            End If

            'v1.23 BUG 5889 Added validation for recovered SAP
            If GetSAPRecovered() > CDbl(modGeneric.FormatString(rdblSAP, mstr_CURRENCY_FORMAT)) Then
                rlngValidationCount = rlngValidationCount + 1
                InsertEOYValidation(New VELRERIX.clsEmployee, gobjGlobalData.CurrentCompany.PKCompany, "SAP recovered cannot be greater than total SAP")
            End If

            ' Compensation is checked against the recovered amount, not the paid total. The
            ' recovered figures are fetched again for each comparison.
            If GetSMPCompensation() > GetSMPRecovered() Then
                rlngValidationCount = rlngValidationCount + 1
                InsertEOYValidation(New VELRERIX.clsEmployee, gobjGlobalData.CurrentCompany.PKCompany, "SMP NI Compensation cannot be greater than SMP recovered")
            End If

            'v1.23 BUG 5889 Added validation for compensation with SAP
            If GetSAPCompensation() > GetSAPRecovered() Then
                rlngValidationCount = rlngValidationCount + 1
                InsertEOYValidation(New VELRERIX.clsEmployee, gobjGlobalData.CurrentCompany.PKCompany, "SAP NI Compensation cannot be greater than SAP recovered")
            End If

            If GetOSPPCompensation() > GetOSPPRecovered() Then
                rlngValidationCount = rlngValidationCount + 1
                InsertEOYValidation(New VELRERIX.clsEmployee, gobjGlobalData.CurrentCompany.PKCompany, "OSPP NI Compensation cannot be greater than OSPP recovered")
            End If

            ' -1 is passed as the employee key because these checks are on company totals, not on
            ' one employee.
            ValidateNegativeValue(rdblSAP, "Negative value for Total SAP", -1, rlngValidationCount)
            ValidateNegativeValue(rdblSMP, "Negative value for Total SMP", -1, rlngValidationCount)
            ValidateNegativeValue(rdblOSPP, "Negative value for Total OSPP", -1, rlngValidationCount)
            ValidateNegativeValue(rdblSSP, "Negative value for Total SSP", -1, rlngValidationCount)
            ValidateNegativeValue(rdblSummaryStudentLoan, "Negative value for Total Student Loans", -1, rlngValidationCount)

            ' The result depends only on the running count. Because the count is ByRef and
            ' accumulates, a non-zero value passed in by the caller also makes the result False.
            If rlngValidationCount > 0 Then
                BuildP14Collection = False
            Else
                BuildP14Collection = True
            End If

        Else
            'No staff records found
            rlngValidationCount = rlngValidationCount + 1
            ' When no recordset is built and CISDeductions is off, a single validation is logged
            ' for the company and the function returns False.
            InsertEOYValidation(New VELRERIX.clsEmployee, vlngPKCompany, "There are no Employees for the P14.")
            BuildP14Collection = False
        End If

        ' The recordset is closed only if it is open, so closing never fails on a recordset that
        ' was never opened.
        If (rs.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then rs.Close()
        rs = Nothing

        ' The progress form is hidden on the normal path but closed in the error handler.
        frmProgress.Hide()

        frmProgress = Nothing

        Exit Function

BuildP14Collection_Error:

        ' The error path releases the recordset and form, then re-raises the error so the caller
        ' still receives it.
        If Not rs Is Nothing AndAlso (rs.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then rs.Close()
        rs = Nothing
        If Not frmProgress Is Nothing Then frmProgress.Close()
        frmProgress = Nothing

        With Err
            'v1.4
            If .Source = My.Application.Info.AssemblyName Then
                ' Errors raised inside this assembly are given this routine's name as their
                ' source. Errors from other sources keep their own source.
                .Source = "modFBI.BuildP14Collection"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
