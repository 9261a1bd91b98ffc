Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies one pay run's PAYE results into the module pay object and its pension-fund and NI
    ''' records. Nothing is saved to the database here. Values pass through Format only where shown;
    ''' all others keep full precision.
    ''' </summary>
    Private Function UpdatePayObjectWithPAYEResults(ByRef robjPAYEData As clsPAYEData, vblnDeferredNICode As Boolean) As Boolean

        'updates the current pay object with the results values 

        On Error GoTo Err_Handler

        Dim objPay As VELRERIX.clsPay
        Dim objPayNI As VELRERIX.clsPayNI

        '-----------------------------------------------------------
        'START PAYROLL BL COMPONENT CATEGORISATION VARIABLES
        '-----------------------------------------------------------

        'Gross for Basic Components
        Dim dblCOutEarnings As Double

        Dim dblEET2ERTEarnings As Double
        Dim dblERT2UELEarnings As Double
        Dim dblET2UELEarnings As Double
        Dim dblNIET2UELEarnings As Double

        'Gross for NI Components
        Dim dblNILEL2SecT As Double
        Dim dblNISecT2PriT As Double
        Dim dblNIPriT2UAP As Double
        Dim dblNILEL2PriT As Double
        Dim dblNIPriT2SecT As Double
        Dim dblNISecT2UAP As Double

        'NI Payment
        Dim dblNIEE As Double
        Dim dblNIER As Double
        Dim dblCOutContributions As Double
        Dim dblEENIRebate As Double
        Dim dblERNIRebate As Double
        Dim dblEETSAPEarn As Double
        Dim dblSAPTUELEarn As Double

        Dim dblNITotalEarnings As Double
        Dim dblNITotalContributions As Double
        Dim dblUP2LELEarn As Double
        Dim dblNIGrsLEL2EarlyT As Double

        Dim dblSecT2UELEarnings As Double

        Dim dblTaxCredit As Double


        '-----------------------------------------------------------
        'END - PAYROLL BL COMPONENT CATEGORISATION VARIABLES
        '-----------------------------------------------------------


        'Update Pay results 
        objPay = mObjPay


        objPay.SMPReclaim = robjPAYEData.SMPReclaim

        'Update SPP reclaim in pay table in database
        objPay.SPPReclaim = robjPAYEData.SPPReclaim

        'Update Ordinary SPP reclaim in pay table in database
        objPay.OSPPReclaim = robjPAYEData.SPPReclaim

        'Update Shared Parental Leave reclaim in pay table in database
        objPay.SharedPLReclaim = robjPAYEData.SharedPLReclaim

        objPay.SAPReclaim = robjPAYEData.SAPReclaim
        ' End of changes made to update SAP in database table

        'Student loan calc not to apply if new emp and has already left
        If mObjPay.CalculateStudentLoan = True _
        And mObjPay.PayDate > gobjGlobalData.CurrentEmployee.StudentLoanStartDate _
        And (gobjGlobalData.CurrentEmployee.SLoanStopDate > mObjPay.PayDate _
        Or gobjGlobalData.CurrentEmployee.SLoanStopDate = #1/1/1800# _
        Or gobjGlobalData.CurrentEmployee.SLoanStopDate = CDate("00:00:00") _
        Or gobjGlobalData.CurrentEmployee.SLoanStopDate = CDate("30/12/1899")) Then

            ' The deduction is written only when the calculation is switched on and the pay date
            ' is strictly after the loan start date. The stop date must also be later than the pay
            ' date, or hold one of the three values treated as no stop date. Otherwise SLoanDedn
            ' keeps its earlier value.
            objPay.SLoanDedn = robjPAYEData.StudentLoanDeduction
        End If

        'Update gross for tax in the pay table in the database - AE/MC
        '-------------------------------------------------------------
        If gobjGlobalData.CurrentCompany.CalculationType = modEnums.qgCalculationTypeEnum.qgCalculationTypeAEMC Then
            objPay.TaxGrs = robjPAYEData.GrossForTax
        Else
            objPay.TaxGrs = robjPAYEData.GrossForTax
        End If

        'Update taxable benefit amount used in tax calculation
        objPay.TaxableBenefitTP = robjPAYEData.TaxableBenefitTP

        'Update B/F taxable benefit amount
        objPay.BFTaxableBenefit = robjPAYEData.BFTaxableBenefit

        'Notional Components
        dblET2UELEarnings = robjPAYEData.ETToUELEarnings
        dblNIEE = robjPAYEData.EmployeeNI
        dblNIER = robjPAYEData.EmployerNI
        dblNITotalContributions = robjPAYEData.TotalNI
        dblUP2LELEarn = robjPAYEData.UpToLELEarnings
        dblNITotalEarnings = robjPAYEData.TotalNIEarnings
        dblNIGrsLEL2EarlyT = robjPAYEData.LELToETEarnings
        dblEET2ERTEarnings = robjPAYEData.EeTToErTEarnings
        dblCOutEarnings = robjPAYEData.ContractedOutEarnings
        dblERT2UELEarnings = robjPAYEData.ErTToUELEarnings
        dblNIET2UELEarnings = robjPAYEData.ETToUELEarnings
        dblCOutContributions = robjPAYEData.ContractedOutConts
        dblEENIRebate = robjPAYEData.EmployeeNIRebate
        dblERNIRebate = robjPAYEData.EmployerNIRebate
        dblEETSAPEarn = robjPAYEData.ETtoUAP
        dblSAPTUELEarn = robjPAYEData.UAPtoUEL

        'Update Pay object with S2P Components 
        dblNILEL2SecT = robjPAYEData.LELtoSecTEarnings
        dblNISecT2PriT = robjPAYEData.SecTtoPriTEarnings
        dblNIPriT2UAP = robjPAYEData.PriTtoUAPEarnings

        dblNILEL2PriT = robjPAYEData.LELtoPriTEarnings
        dblNIPriT2SecT = robjPAYEData.PriTtoSecTEarnings
        dblNISecT2UAP = robjPAYEData.SecTtoUAPEarnings
        dblSecT2UELEarnings = robjPAYEData.SecTtoUELEarnings

        'Update pay results for taxable and NIable emoluments

        'Employee NIC
        '-------------

        'If we have en NI APPLICABLE FROM PERIOD then write figures to the new and old table
        If NIApplicableFromPeriod > 0 And vblnDeferredNICode = False Then
            ' With an NI applicable-from period and no deferred code, the stored employee NI swaps
            ' the code-1 share for the code-2 share. Example: 100.00 total, 40.00 code-1 and 30.00
            ' code-2 give 90.00. The module-level code-1 and code-2 amounts must already hold this
            ' run's figures before this call.
            objPay.NIEE = CDbl(dblNIEE - mdblNICode1NIEE + mdblNICode2NIEE)
            objPay.NIER = CDbl(dblNIER - mdblNICode1NIER + mdblNICode2NIER)
            ' NITotal is rebuilt from the adjusted EE and ER rather than taken from TotalNI, so it
            ' stays equal to their sum after the swap.
            objPay.NITotal = objPay.NIEE + objPay.NIER
            objPay.NIEeRebate = dblEENIRebate
            objPay.NIErRebate = dblERNIRebate

        Else
            'Just write the figures to the pay table
            objPay.NIEE = CDbl(dblNIEE)
            objPay.NIER = CDbl(dblNIER)
            objPay.NITotal = CDbl(dblNITotalContributions)
            objPay.NIEeRebate = dblEENIRebate
            objPay.NIErRebate = dblERNIRebate
        End If

        'Tax and Net Pay
        '----------------
        objPay.Tax = CDbl(robjPAYEData.TaxThisPeriod)

        'If we have en NI APPLICABLE FROM PERIOD then write figures to the new and old table
        If NIApplicableFromPeriod > 0 And vblnDeferredNICode = False Then
            ' Net pay moves the opposite way to NIEE, so the two stay consistent. In the example
            ' above net pay rises by 10.00: 1000.00 + 40.00 - 30.00 = 1010.00 when there is no
            ' refund. NIEeRefund must already be set on the pay object, because both branches add
            ' it.
            objPay.NetPay = CDbl(robjPAYEData.NetPay + objPay.NIEeRefund + (mdblNICode1NIEE) - (mdblNICode2NIEE))
        Else
            'Just write the figures to the pay table
            objPay.NetPay = CDbl(robjPAYEData.NetPay + objPay.NIEeRefund)
        End If
        ' End of write updates to table

        objPay.KTaxUnpaid = robjPAYEData.KCodeTaxUnpaid
        objPay.TaxCredits = dblTaxCredit
        objPay.PensionDeductions = CDbl((robjPAYEData.EmployeePension1 + _
        robjPAYEData.EmployeePension2 + _
        robjPAYEData.EmployeePension3 + _
        robjPAYEData.EmployeePension4))
        objPay.OtherDeductions = CDbl(robjPAYEData.OtherDeductions)
        objPay.DedTaxNIC = CDbl(robjPAYEData.DeductionsTaxAllowableYesNICAllowableYes)
        objPay.DedNoTaxNIC = CDbl(robjPAYEData.DeductionsTaxAllowableNoNICAllowableYes)
        objPay.DedTaxNoNIC = CDbl(robjPAYEData.DeductionsTaxAllowableYesNICAllowableNo)
        objPay.DedNoTaxNoNIC = CDbl(robjPAYEData.DeductionsTaxAllowableNoNICAllowableNo)
        objPay.CFTotalFreePayTD = CDbl(robjPAYEData.CFTotalFreePayTD)
        objPay.CFTotalTaxablePayTD = CDbl(robjPAYEData.CFTotalTaxablePayTD)

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '      *************Perform BFRound updates  *******************************
        '              Changed from single rounding points on CFRound and CFPay
        '              to multiple rounding points in R&D study (11.11.2008)
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If gobjGlobalData.CurrentUser.QPayMode Then
            ' This runs only in QPay mode, and only after every pay figure above has been written.
            CalculateRounding()
        End If

        'NEW CODE TO CALCULATE HOLIDAY PAY CREDITS
        If gobjGlobalData.CurrentEmployee.HolidayGPPer > 0 Then
            ' Dividing by 100 / percentage is the same as gross × percentage / 100. Example:
            ' 500.00 gross at 12.07% gives 60.35. Zero and negative percentages are skipped,
            ' leaving HolidayPayCredits as it was. GrossPay is read from the pay object, not from
            ' the PAYE results.
            objPay.HolidayPayCredits = CDbl(Format(objPay.GrossPay / (100 / gobjGlobalData.CurrentEmployee.HolidayGPPer),
                                                                mstr_CURRENCY_FORMAT))
        End If

        'Put AVC deduction amount into the Pay table for pension deductions
        If mcolPayPensionFunds.Count > 0 Then

            Dim objPayPensionFund As VELRERIX.clsPayPensionFund

            For Each objPayPensionFund In mcolPayPensionFunds.CollectionObj()

                ' Salary-exchange auto-enrolment funds take only the pension-3 pensionable pay and
                ' the pension-4 AVC. Their MPEE and MPER are not touched here. This test comes
                ' first, so such a fund never reaches the main-pension branch, even when it is
                ' flagged main.
                If objPayPensionFund.AEPension = True And objPayPensionFund.SalaryExchange = True Then
                    objPayPensionFund.EePensionablePay = CDbl(Format(robjPAYEData.PensionablePay3, mstr_CURRENCY_FORMAT))
                    objPayPensionFund.ErPensionablePay = CDbl(Format(robjPAYEData.ErPensionablePay3, mstr_CURRENCY_FORMAT))
                    objPayPensionFund.EmpAVCValue = CDbl(Format(robjPAYEData.EmployeePension4 _
                    , mstr_CURRENCY_FORMAT))
                Else
                    'MPEE and MPER amounts should be the same for each Main Pension Fund 
                    If objPayPensionFund.MainPension Then 'Main Pension records - write results to pension records.
                        ' Every main fund receives the full pension-1 totals. Nothing is split
                        ' between several main funds.
                        objPayPensionFund.MPEE = CDbl(Format(robjPAYEData.EmployeePension1, mstr_CURRENCY_FORMAT))
                        objPayPensionFund.MPER = CDbl(Format(robjPAYEData.EmployerPension1, mstr_CURRENCY_FORMAT))
                        objPayPensionFund.EePensionablePay = CDbl(Format(robjPAYEData.PensionablePay _
                        , mstr_CURRENCY_FORMAT))
                        objPayPensionFund.ErPensionablePay = CDbl(Format(robjPAYEData.ErPensionablePay _
                        , mstr_CURRENCY_FORMAT))

                    End If

                    If objPayPensionFund.MainPension = False And objPayPensionFund.AEPension = False Then 'Personal or Stakeholder Pension records - write results to pension records.
                        objPayPensionFund.MPEE = CDbl(Format(robjPAYEData.EmployeePension2, mstr_CURRENCY_FORMAT))
                        objPayPensionFund.MPER = CDbl(Format(robjPAYEData.EmployerPension2, mstr_CURRENCY_FORMAT))
                        objPayPensionFund.EePensionablePay = CDbl(Format(robjPAYEData.PensionablePay2 _
                        , mstr_CURRENCY_FORMAT))
                        objPayPensionFund.ErPensionablePay = CDbl(Format(robjPAYEData.ErPensionablePay2 _
                        , mstr_CURRENCY_FORMAT))
                    End If

                    ' A fund flagged both main and auto-enrolment, without salary exchange, gets
                    ' only the main branch above. This test and the personal/stakeholder test both
                    ' need MainPension to be False.
                    If objPayPensionFund.MainPension = False And objPayPensionFund.AEPension = True Then 'Auto Enrolment Pension records - write results to pension records.
                        objPayPensionFund.MPEE = CDbl(Format(robjPAYEData.EmployeePension3, mstr_CURRENCY_FORMAT))
                        objPayPensionFund.MPER = CDbl(Format(robjPAYEData.EmployerPension3, mstr_CURRENCY_FORMAT))
                        objPayPensionFund.EePensionablePay = CDbl(Format(robjPAYEData.PensionablePay3 _
                        , mstr_CURRENCY_FORMAT))
                        objPayPensionFund.ErPensionablePay = CDbl(Format(robjPAYEData.ErPensionablePay3 _
                        , mstr_CURRENCY_FORMAT))
                        objPayPensionFund.EmpAVCValue = CDbl(Format(robjPAYEData.EmployeePension4 _
                       , mstr_CURRENCY_FORMAT))
                    End If
                End If

            Next
        End If

        'Explicitly set pay object
        objPay = Nothing

        'Update NI records
        If mcolPayNIs.Count > 0 Then
            For Each objPayNI In mcolPayNIs.CollectionObj()

                With objPayNI

                    ' A record takes the results when its NI code is the employee's, when it has
                    ' no code (0), or when it is the only record. Every matching record gets the
                    ' same totals. If none match, no NI record changes.
                    If objPayNI.FKLUNICode = gobjGlobalData.CurrentEmployee.FKLUNICode Or objPayNI.FKLUNICode = 0 Or (mcolPayNIs.Count = 1) Then

                        .AboveUELEarn = robjPAYEData.AboveUELEarnings
                        .NIGrs = robjPAYEData.GrossForNic
                        'Set emp NI's to include the correct rates of earnings in the calculation
                        'Not just the normal NI earnings.  
                        'NI earnings will be UpToLELEarnings + earnings between LEL and PT + earnings between PT and ST + earnings between ST and UEL

                        If gobjGlobalData.STGreaterThanPT = True Then
                            ' Both sums cover the same earnings, split at the thresholds in the
                            ' order they fall. Example: 120.00 up to LEL, 50.00 LEL to PT, 5.00 PT
                            ' to ST and 200.00 ST to UEL give 375.00.
                            .NIEarnings = CDbl(robjPAYEData.UpToLELEarnings + robjPAYEData.LELtoPriTEarnings + _
                                                    robjPAYEData.PriTtoSecTEarnings + robjPAYEData.SecTtoUELEarnings)
                        Else
                            .NIEarnings = CDbl(robjPAYEData.UpToLELEarnings + robjPAYEData.LELtoSecTEarnings + _
                                                    robjPAYEData.SecTtoPriTEarnings + robjPAYEData.PriTtoUAPEarnings + robjPAYEData.UAPtoUEL)
                        End If


                        'Notional pay component amounts

                        .UP2LELEarn = CDbl(dblUP2LELEarn)
                        .LEL2ETEarn = CDbl(dblNIGrsLEL2EarlyT)

                        'Update original variable names for compatibility
                        .LEL2EeTEarn = CDbl(dblNIGrsLEL2EarlyT)

                        .EeT2ErTEarn = CDbl(dblEET2ERTEarnings)
                        .ErT2UELEarn = CDbl(dblERT2UELEarnings)
                        .ET2UELEarn = CDbl(dblET2UELEarnings)


                        ' NI records always get the unadjusted PAYE totals, even when the pay row
                        ' above had the code-1 share swapped for the code-2 share.
                        .NIEE = CDbl(dblNIEE)
                        .NIER = CDbl(dblNIER)
                        .NITotal = CDbl(dblNITotalContributions)
                        .NIEeRebate = CDbl(dblEENIRebate)
                        .NIErRebate = CDbl(dblERNIRebate)

                        'Update new NI Pay table
                        .NIHolAmt = robjPAYEData.NICEmployerHoliday

                        .COutEarn = CDbl(dblCOutEarnings)
                        .COutContributions = CDbl(dblCOutContributions)


                        'Update original variable names for compatibility
                        .ET2UAP = CDbl(dblEETSAPEarn)
                        .UAP2UEL = CDbl(dblSAPTUELEarn)

                        ' The S2P Calculations

                        'LEL to SecT
                        .LELToSecTEarn = CDbl(dblNILEL2SecT)

                        'SecT to PT
                        .SecTToPriTEarn = CDbl(dblNISecT2PriT)

                        'PT to UAP
                        .PriTToUAPEarn = CDbl(0)

                        'LEL to PT
                        .LELToPriTEarn = CDbl(dblNILEL2PriT)

                        'PT to secT
                        .PriTToSecTEarn = CDbl(dblNIPriT2SecT)

                        'SecT to UAP
                        .SecTToUAPEarn = CDbl(0)

                        'SecT to UEL
                        .SecT2UEL = CDbl(Format(dblSecT2UELEarnings, mstr_CURRENCY_FORMAT))

                    End If

                End With
            Next
        End If

Exit Function

' A Source is replaced only when it equals the bare project name, so a source set deeper down is
' kept. The error is always re-raised to the caller.
Err_Handler:
        Dim gobjErr As ErrObject

        gobjErr = Err
        If UCase(gobjErr.Source) = "NORSAVEL" Then gobjErr.Source = "frmMain.UpdatePayObjectWithPAYEResults"
        gobjErr.Raise(Err.Number, gobjErr.Source, Err.Description)
        gobjErr = Nothing

    End Function

    ''' <summary>
    ''' Rounds every listed amount on the module pay object in place. Always returns True. mObjPay
    ''' must be set before the call.
    ''' </summary>
    Public Function RoundPayObjectValues() As Boolean

        'rounds all values in the pay object to 2 DP


        With mObjPay
            ' Math.Round with two places uses banker's rounding, so an exact midpoint goes to the
            ' even penny: 0.125 becomes 0.12, not 0.13. Fields not listed here keep their full
            ' precision.
            .BFNIEarnings = Math.Round(.BFNIEarnings, 2)
            .BFNIGrs = Math.Round(.BFNIGrs, 2)
            .BFSSP = Math.Round(.BFSSP, 2)
            .BFSMP = Math.Round(.BFSMP, 2)
            .BFSAP = Math.Round(.BFSAP, 2)
            'CASE 1026 S9
            .BFSPP = Math.Round(.BFSPP, 2)
            .BFSharedPL = Math.Round(.BFSharedPL, 2)
            .BFOSPP = Math.Round(.BFOSPP, 2)
            .BFSLoan = Math.Round(.BFSLoan, 2)
            .BFWFTC = Math.Round(.BFWFTC, 2)
            .P45GP = Math.Round(.P45GP, 2)
            .P45Tax = Math.Round(.P45Tax, 2)
            .BFGP = Math.Round(.BFGP, 2)
            .BFTaxGrs = Math.Round(.BFTaxGrs, 2)
            .BFTax = Math.Round(.BFTax, 2)
            .BFKTax = Math.Round(.BFKTax, 2)
            .BFRound = Math.Round(.BFRound, 2)
            .BFHolsTaken = Math.Round(.BFHolsTaken, 2)
            .BasicHrs = Math.Round(.BasicHrs, 2)
            .BasicPay = Math.Round(.BasicPay, 2)
            .ProRataDaysWorked = Math.Round(.ProRataDaysWorked, 2)
            .ProRataDaysInPeriod = Math.Round(.ProRataDaysInPeriod, 2)
            .SSPAmount = Math.Round(.SSPAmount, 2)
            .SSP = Math.Round(.SSP, 2)
            .SMP = Math.Round(.SMP, 2)
            .SMPReclaim = Math.Round(.SMPReclaim, 2)
            'CASE 1026 S9
            .SPPReclaim = Math.Round(.SPPReclaim, 2)

            .SAPReclaim = Math.Round(.SAPReclaim, 2)
            .HolDays = Math.Round(.HolDays, 2)
            .SLoanDedn = Math.Round(.SLoanDedn, 2)
            .NICars = Math.Round(.NICars, 2)
            .TaxGrs = Math.Round(.TaxGrs, 2)
            .NIEE = Math.Round(.NIEE, 2)
            .NIER = Math.Round(.NIER, 2)
            .NITotal = Math.Round(.NITotal, 2)
            .NIEeRebate = Math.Round(.NIEeRebate, 2)
            .NIErRebate = Math.Round(.NIErRebate, 2)
            .Tax = Math.Round(.Tax, 2)
            .NetPay = Math.Round(.NetPay, 2)
            .PayForPeriod = Math.Round(.PayForPeriod, 2)
            .PayCF = Math.Round(.PayCF, 2)
            .KTaxUnpaid = Math.Round(.KTaxUnpaid, 2)
            .GrossPay = Math.Round(.GrossPay, 2)
            .TaxCredits = Math.Round(.TaxCredits, 2)
            .PensionablePay = Math.Round(.PensionablePay, 2)
            .PensionDeductions = Math.Round(.PensionDeductions, 2)
            .OtherDeductions = Math.Round(.OtherDeductions, 2)
            .CFRound = Math.Round(.CFRound, 2)
        End With

        Return True


    End Function

    ''' <summary>
    ''' Rounds every listed amount on one NI record in place. Always returns True.
    ''' </summary>
    Public Function RoundPayNIObjectValues(ByRef vobjPayNI As VELRERIX.clsPayNI) As Boolean


        'rounds all values in the pay NI object to 2 DP


        With vobjPayNI
            .AboveUELEarn = Math.Round(.AboveUELEarn, 2)
            .BFAboveUELEarn = Math.Round(.BFAboveUELEarn, 2)
            .BFCOutContributions = Math.Round(.BFCOutContributions, 2)
            .BFCOutEarn = Math.Round(.BFCOutEarn, 2)
            .BFEeT2ErTEarn = Math.Round(.BFEeT2ErTEarn, 2)
            .BFErT2UELEarn = Math.Round(.BFErT2UELEarn, 2)
            .BFET2UELEarn = Math.Round(.BFET2UELEarn, 2)
            .BFET2UAP = Math.Round(.BFET2UAP, 2)
            .BFUAP2UEL = Math.Round(.BFUAP2UEL, 2)
            .BFLEL2EeTEarn = Math.Round(.BFLEL2EeTEarn, 2)
            .BFLEL2ETEarn = Math.Round(.BFLEL2ETEarn, 2)
            .BFNIEarnings = Math.Round(.BFNIEarnings, 2)
            .BFNIEE = Math.Round(.BFNIEE, 2)
            .BFNIEeRebate = Math.Round(.BFNIEeRebate, 2)
            .BFNIER = Math.Round(.BFNIER, 2)
            .BFNIErRebate = Math.Round(.BFNIErRebate, 2)
            .BFNIEeRefund = Math.Round(.BFNIEeRefund, 2)
            .BFNIErRefund = Math.Round(.BFNIErRefund, 2)
            .BFNIGrs = Math.Round(.BFNIGrs, 2)
            .BFNITotal = Math.Round(.BFNITotal, 2)
            .BFUP2LELEarn = Math.Round(.BFUP2LELEarn, 2)
            .BFLELToSecTEarn = Math.Round(.BFLELToSecTEarn, 2)
            .BFSecTToPriTEarn = Math.Round(.BFSecTToPriTEarn, 2)
            ' This field is zeroed rather than rounded, so any brought-forward PT to UAP figure is
            ' discarded on every call.
            .BFPriTToUAPEarn = 0
            .BFLELToPriTEarn = Math.Round(.BFLELToPriTEarn, 2)
            .BFPriTToSecTEarn = Math.Round(.BFPriTToSecTEarn, 2)
            .BFSecTToUAPEarn = Math.Round(.BFSecTToUAPEarn, 2)
            .BFSecT2UEL = Math.Round(.BFSecT2UEL, 2)
            .COutContributions = Math.Round(.COutContributions, 2)
            .COutEarn = Math.Round(.COutEarn, 2)
            .EeT2ErTEarn = Math.Round(.EeT2ErTEarn, 2)
            .ErT2UELEarn = Math.Round(.ErT2UELEarn, 2)
            .ET2UELEarn = Math.Round(.ET2UELEarn, 2)
            .LEL2EeTEarn = Math.Round(.LEL2EeTEarn, 2)
            .LEL2ETEarn = Math.Round(.LEL2ETEarn, 2)
            .ET2UAP = Math.Round(.ET2UAP, 2)
            .UAP2UEL = Math.Round(.UAP2UEL, 2)
            .NIEarnings = Math.Round(.NIEarnings, 2)
            .NIEE = Math.Round(.NIEE, 2)
            .NIEeRebate = Math.Round(.NIEeRebate, 2)
            .NIEeRefund = Math.Round(.NIEeRefund, 2)
            .NIER = Math.Round(.NIER, 2)
            .NIErRebate = Math.Round(.NIErRebate, 2)
            .NIErRefund = Math.Round(.NIErRefund, 2)
            .NIGrs = Math.Round(.NIGrs, 2)
            .NIHolAmt = Math.Round(.NIHolAmt, 2)
            .NITotal = Math.Round(.NITotal, 2)
            .PKPayNI = Math.Round(.PKPayNI, 2)
            .UP2LELEarn = Math.Round(.UP2LELEarn, 2)
            .LELToSecTEarn = Math.Round(.LELToSecTEarn, 2)
            .SecTToPriTEarn = Math.Round(.SecTToPriTEarn, 2)
            .PriTToUAPEarn = Math.Round(.PriTToUAPEarn, 2)
            .LELToPriTEarn = Math.Round(.LELToPriTEarn, 2)
            .PriTToSecTEarn = Math.Round(.PriTToSecTEarn, 2)
            .SecTToUAPEarn = Math.Round(.SecTToUAPEarn, 2)
        End With

        Return True


    End Function

    ''' <summary>
    ''' Reloads the employee from the database and applies the tax code and holidays. For a leaver
    ''' it also applies any pay rate change that starts inside the period after the last tax period.
    ''' It then saves and refreshes CurrentEmployee. If the load fails, nothing is saved and the
    ''' function returns False.
    ''' </summary>
    Private Function UpdateEmployeeObject(blnUpdateHolidaysTaken As Boolean, _
                                          ByRef rblnFoundPayhistory As Boolean) As Boolean

        'Update employee for new tax code and/or Holidays Taken

        On Error GoTo Err_Handler

        Dim objEmployees As VELRERIX.clsEmployees
        Dim mobjEmployee As VELRERIX.clsEmployee
        Dim dtePayHistStartDate As Date
        Dim dtePayHistEndDate As Date

        'Check if employee has changed pay rate within the pay period - upsize code 81
        Dim objPayHistorys As VELRERIX.clsPayHistorys
        Dim objPayHistory As VELRERIX.clsPayHistory
        Dim bytWeekNumber As Integer
        Dim enmPayFrequency As modEnums.qgPayFrequencyEnum
        Dim objCompanyTwoWeeks As VELRERIX.clsCompanyTwoWeeks
        Dim objCompanyMonth As VELRERIX.clsCompanyMonths

        '31/07/2013 Case 70 S13
        Dim objCompanyWeeks As VELRERIX.clsCompanyWeeks
        Dim objCompanyTwoWeek As VELRERIX.clsCompanyTwoWeek
        Dim objCompanyFourWeeks As VELRERIX.clsCompanyFourWeeks
        Dim objCompanyFourWeek As VELRERIX.clsCompanyFourWeek
        Dim objCompanyMonth1 As VELRERIX.clsCompanyMonth
        Dim objCompanyWeek1 As VELRERIX.clsCompanyWeek

        objEmployees = New VELRERIX.clsEmployees
        If gobjVELRERIX.TorteTecSelectEntity( _
                            "Employee", _
                            gobjGlobalData.CurrentEmployee.PKEmployee, _
                            objEmployees) = True Then

            'Put single record into the employee object - gets rid of employee object collection
            mobjEmployee = objEmployees.Item(1)

            With mobjEmployee

                'Check if we have passed the date for emp change of code
                'as long as we have a valid date other than high date
                If gobjGlobalData.CurrentEmployee.NewTaxCodeEffectiveDate <= mObjPay.PayDate _
                And gobjGlobalData.CurrentEmployee.NewTaxCodeEffectiveDate <> #1/1/1800# Then
                    'if changeover date is below or equal to current pay date lets update emp rec and clear out nxt tax code field
                    'and update cumulative taxbasis with correct value
                    .NewTaxCode = ""
                    ' Once the effective date is reached, the pending code is cleared. 1800-01-01
                    ' marks no pending date and is also the value written back, so this test
                    ' cannot fire again for the same change.
                    .NewTaxCodeTaxBasis = True
                    .NewTaxCodeEffectiveDate = #1/1/1800#
                End If

                'Update current tax code on the employee table if changed within the pay period by operator
                'CASE 1598
                .CurTaxCode = mObjPay.TaxCode

                .CumulativeTaxBasis = mObjPay.CumulativeTaxBasis

                If blnUpdateHolidaysTaken = True Then
                    ' Holidays are added to the running total. Calling this twice for one run with
                    ' the flag set counts the days twice.
                    .HolsTaken = .HolsTaken + mObjPay.HolDays
                End If

                .ClearDirectorBFNI = gobjGlobalData.CurrentEmployee.ClearDirectorBFNI

                'Update last Pay Status to check if the employee has been terminated on a previous payment run in the same period
                'and if so we should not allow them to go terminated again as this may effect certain reports
                .LastPayStatus = mObjPay.PayStatus
                .LastPayWM = mObjPay.PayWM

                'Case 1643
                .LastTaxWM = mObjPay.TaxWM
                'End of Case 1643

                'We want to update the correct start and end dates that apply ro the current pay period so that the pay history rec can be
                'found correctly in case there has been a change of pay rate.
                'get start next year date and store in global variable to prevent having to run through this procedure again
                'We need to pass in the employee no and get back the pay freq
                'if we know the latest end period weeknumber then we can get the next start day end day dates
                If .LastPayStatus = modEnums.qgPayStatus.qg_PS_Terminated Then

                    'Keep the last pay and tax periods in step, using the later of the two
                    If Not (mObjPay.PayWM = mObjPay.TaxWM) Then
                        ' For a leaver, both period numbers are set to the larger one. Example:
                        ' PayWM 5 and TaxWM 6 leave both at 6.
                        If mObjPay.TaxWM > mObjPay.PayWM Then
                            .LastPayWM = mObjPay.TaxWM
                        Else
                            .LastTaxWM = mObjPay.PayWM
                        End If
                    End If

                    'Case 1643 - Set bytWeekNumber to LastTaxWM field instead of LastPayWM (which may refer to previous period)
                    bytWeekNumber = .LastTaxWM
                    'End of Case 1643

                    'Handle valid pay history record data
                    enmPayFrequency = ReturnPayFrequency(gobjGlobalData.CurrentEmployee.PKEmployee, "")

                    'Case 1830 S18 start S19
                    Select Case enmPayFrequency
                        ' Each case steps on from the last tax period by the pay frequency and
                        ' looks that period up in the company calendar. Weekly adds 1, two-weekly
                        ' 2, four-weekly 4, and anything else is treated as monthly and adds 1.
                        ' Example: LastTaxWM 12 on a two-weekly payroll looks up week 14.
                        Case modEnums.qgPayFrequencyEnum.qg_pfwk

                            '31/07/2013 Case 70 S13
                            'Global variable to store all company dates for the company associated with the current employee for the current year
                            bytWeekNumber = bytWeekNumber + 1
                            objCompanyWeeks = New VELRERIX.clsCompanyWeeks

                            If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany( _
                                                .FKCompany, _
                                                objCompanyWeeks) Then

                                ' If no calendar entry has the target number, the start and end
                                ' dates keep the Date default. Then only a pay history starting on
                                ' that default date can match below.
                                For Each objCompanyWeek1 In objCompanyWeeks.CollectionObj()

                                    If objCompanyWeek1.WeekNumber = bytWeekNumber Then
                                        dtePayHistStartDate = objCompanyWeek1.WeekStartDate
                                        dtePayHistEndDate = objCompanyWeek1.WeekEndDate
                                        Exit For 'exit the for each
                                    End If
                                Next
                            End If

                        Case modEnums.qgPayFrequencyEnum.qg_pftw 'For Case 1830 S18 all code below changed from ElseIf to Case enmPayFrequency 

                            bytWeekNumber = bytWeekNumber + 2
                            objCompanyTwoWeeks = New VELRERIX.clsCompanyTwoWeeks

                            If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany( _
                            .FKCompany, objCompanyTwoWeeks) Then

                                For Each objCompanyTwoWeek In objCompanyTwoWeeks.CollectionObj()
                                    If objCompanyTwoWeek.WeekNumber = bytWeekNumber Then
                                        dtePayHistStartDate = objCompanyTwoWeek.WeekStartDate
                                        dtePayHistEndDate = objCompanyTwoWeek.WeekEndDate
                                        Exit For
                                    End If
                                Next

                            End If

                        Case modEnums.qgPayFrequencyEnum.qg_pffw

                            bytWeekNumber = bytWeekNumber + 4
                            objCompanyFourWeeks = New VELRERIX.clsCompanyFourWeeks

                            If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany( _
                            .FKCompany, objCompanyFourWeeks) Then

                                For Each objCompanyFourWeek In objCompanyFourWeeks.CollectionObj()
                                    If objCompanyFourWeek.WeekNumber = bytWeekNumber Then
                                        dtePayHistStartDate = objCompanyFourWeek.WeekStartDate
                                        dtePayHistEndDate = objCompanyFourWeek.WeekEndDate
                                        Exit For
                                    End If
                                Next
                            End If

                        Case Else
                            bytWeekNumber = bytWeekNumber + 1

                            objCompanyMonth = New VELRERIX.clsCompanyMonths
                            ' The monthly lookup uses the current company's key. The other
                            ' frequencies use the employee record's FKCompany.
                            If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany( _
                            gobjGlobalData.CurrentCompany.PKCompany, objCompanyMonth) Then
                                For Each objCompanyMonth1 In objCompanyMonth.CollectionObj()

                                    If objCompanyMonth1.MonthNumber = bytWeekNumber Then
                                        dtePayHistStartDate = objCompanyMonth1.MonthStartDate
                                        dtePayHistEndDate = objCompanyMonth1.MonthEndDate
                                        Exit For '07/08/2013 Case 70 S13
                                    End If
                                Next
                            End If

                    End Select 'End of Case 1830 S18 

                    'Dates are stored so lets check if this employee has changed pay rate rec by going back the PayHistory object
                    objPayHistorys = New VELRERIX.clsPayHistorys
                    UpdateEmployeeObject = gobjVELRERIX.TorteTecSelectEntityByFK( _
                "PayHistory", _
                "Employee", _
                gobjGlobalData.CurrentEmployee.PKEmployee, _
                objPayHistorys, "")

                    If objPayHistorys.Count > 0 Then

                        ' The flag is reset only when histories exist. With none, the caller's
                        ' flag is left as passed in.
                        rblnFoundPayhistory = False

                        'We have updated the pay history object now so get latest record in table for current employee
                        For Each objPayHistory In objPayHistorys.CollectionObj()

                            ' The first record in collection order wins if its start date falls
                            ' inside the period, with both ends inclusive. No sorting happens
                            ' here.
                            With objPayHistory

                                'Test for payrec falling within the current pay period dates - if so update the employee object and write back to the employee table
                                '18/05/2011 Case 1151 S11 
                                If (.StartDate >= dtePayHistStartDate) And (.StartDate <= dtePayHistEndDate) Then

                                    'New pay rec has been found so update the employee object, write back to the employee table and update the pay table
                                    mobjEmployee.StdHours = .StdHours
                                    mobjEmployee.PayRate = .PayRate
                                    mobjEmployee.Salary = .Salary
                                    ' The employee's PayDate takes the new rate's start date.
                                    mobjEmployee.PayDate = .StartDate
                                    rblnFoundPayhistory = True
                                    Exit For
                                End If
                            End With

                        Next

                    End If

                End If

            End With

            'Update employee table in db
            'Amended to ensure an add does not take place unnecesarily
            If mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate Then
                ' The row was loaded from the database, so an Added status is turned into
                ' Modified. This stops the update from inserting a second employee.
                mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
            End If


            UpdateEmployeeObject = gobjVELRERIX.TorteTecUpdateEntity("Employee", mobjEmployee)

            ' CurrentEmployee is replaced only after a successful save. A failed update leaves the
            ' in-memory employee as it was.
            If UpdateEmployeeObject = True Then gobjGlobalData.CurrentEmployee = mobjEmployee

        End If

        mobjEmployee = Nothing
        objEmployees = Nothing

Exit Function

' As above, only the bare project name is replaced in Source, and the error is always re-raised.
Err_Handler:
        Dim gobjErr As ErrObject

        gobjErr = Err
        If UCase(gobjErr.Source) = "NORSAVEL" Then gobjErr.Source = "frmMain.UpdateEmployeeObject"
        gobjErr.Raise(Err.Number, gobjErr.Source, Err.Description)
        gobjErr = Nothing

    End Function
End Class
