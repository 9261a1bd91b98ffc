' Copies a finished tax calculation from a BELDAVO.PAYEX object into a clsPAYEData record and
' derives some figures from it: gross for tax and NI, period NI for directors, and a net pay
' correction. Both functions create a fresh PAYEX only to load the rate table for the global tax
' year. The payroll values themselves come from the object passed in. CopyPAYEData reads form
' state (mObjPay, mcolPayPensionFunds, mcolPayNIs and several flags), so that state must be set
' before the call. For some directors it also clears brought-forward totals on the first NI
' record. Both functions re-raise every error, so they either return normally or throw.
#Region "Imports statements"

Imports VELRERIX

#End Region

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Friend constants, enums & structures"

#End Region

#Region "Private constants, enums & structures"


#End Region

#Region "Private properties"

#End Region

#Region "Friend properties"

#End Region

#Region "Private fields"

#End Region

#Region "Friend fields"

#End Region

#Region "Private methods"


    ''' <summary>
    ''' Fills robjPAYEData in place through ByRef. Figures are read from vobjPAYEX, except the tax
    ''' rates, which come from a new PAYEX for the global tax year.
    ''' </summary>
    Private Function CopyPAYEData( _
            ByVal vobjPAYEX As BELDAVO.PAYEX, _
            ByRef robjPAYEData As clsPAYEData, _
            ByVal vblnDirectorWithDeferredCode As Boolean, _
            ByVal vdblUmbrellaTotalEmployersNIC As Double) As Boolean

        On Error GoTo ErrLabel

        Dim objPAYE As BELDAVO.PAYEX
        Dim blnLookupOK As Boolean
        Dim lint_PersonalPensionPlanTypeIndex As Integer
        Dim lint_StakeHolderPensionTypeIndex As Integer

        Dim dblTemp As Double

        objPAYE = New BELDAVO.PAYEX

        ' Tax() must leave PAYErr at zero. If it leaves this preset value or sets any other
        ' nonzero value, the check below raises.
        objPAYE.PAYErr = 32767

        ' The year is the first four characters of the global tax-year text, converted to Integer
        ' and then Short. Text that is not numeric raises a conversion error into ErrLabel.
        objPAYE.TaxYear = CShort(CInt(LeftString(gobjGlobalData.TaxYear, 4)))
        objPAYE.Tax()


        If objPAYE.PAYErr <> 0 Then

            ' ErrLabel keeps this source, because it only relabels sources equal to NORSAVEL, and
            ' rethrows.
            Err.Raise(vbObjectError + 1, "frmMain.CopyPAYEData", "Error " & objPAYE.PAYErr & " - " & GetPAYEDLLErrorDescription(objPAYE.PAYErr) & " occurred in PAYE DLL")

        End If

        With robjPAYEData

            .BasicPay = CDbl(vobjPAYEX.BasicPay)

            .AdditionsTaxableYesNICableYes = CDbl(vobjPAYEX.PayTaxNIC)
            .AdditionsTaxableYesNICableNo = CDbl(vobjPAYEX.PayTaxNoNIC)
            .AdditionsTaxableNoNICableYes = CDbl(vobjPAYEX.PayNoTaxNIC)
            .AdditionsTaxableNoNICableNo = CDbl(vobjPAYEX.PayNoTaxNoNIC)

            ' The four addition fields are already set above, so only basic pay is read from the
            ' PAYEX here. Example: basic 1000 with additions 100, 50, 20 and 0 gives 1170.
            .TotalAdditions = CDbl(vobjPAYEX.BasicPay) + _
                .AdditionsTaxableYesNICableYes + _
                .AdditionsTaxableYesNICableNo + _
                .AdditionsTaxableNoNICableYes + _
                .AdditionsTaxableNoNICableNo

            'GrossForTax = Basic Pay + Pay NICable Yes, Tax Yes + Pay NICable No, Tax Yes - Deductions NICable Yes, Tax Yes - Deductions NICable No, Tax Yes
            .GrossForTax = CDbl(vobjPAYEX.BasicPay) + _
                            CDbl(vobjPAYEX.PayTaxNIC) + CDbl(vobjPAYEX.PayTaxNoNIC) - _
                            CDbl(vobjPAYEX.DedTaxNIC) - _
                            CDbl(vobjPAYEX.DedTaxNoNIC)

            ' Taxable benefits for the period raise gross for tax only. GrossForNic below does not
            ' include them.
            .GrossForTax += CDbl(vobjPAYEX.TaxableBenefitTP)

            Dim colPensionSchemeTypes As clsLUPensionSchemeTypes
            colPensionSchemeTypes = New clsLUPensionSchemeTypes
            ' Loads the pension scheme types so the two lookups below can find the index values
            ' for personal and stakeholder plans by their descriptions. Funds of those two types
            ' never take the EePens1/EePens2 deductions.
            blnLookupOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPensionSchemeType", clsQTACBL.TorteTecFieldSelectionEnum.QIndexNumeric, colPensionSchemeTypes, True, True)

            IdentifyLUPensionSchemeRecord("H - (PPP) Personal Pension Plan", colPensionSchemeTypes, lint_PersonalPensionPlanTypeIndex)
            IdentifyLUPensionSchemeRecord("I - (SHP) Stake Holder Pension", colPensionSchemeTypes, lint_StakeHolderPensionTypeIndex)

            ' Starts as the carried-forward pay from vobjPAYEX. Only a net-pay AE fund below
            ' replaces it.
            .CFPaytoDate = CDbl(vobjPAYEX.CFPayTD)

            'JIRA 87: Loop through the AE+ pension contributions and look at the net pay/salary sacrifice settings within the relevant pension fund record
            'in order to subtract the pension contributions (both regular pension contributions and separate EE contribution only) from the PAYE DLL values
            If mcolPayPensionFunds.Count > 0 Then

                Dim objPayPensionFund As clsPayPensionFund
                Dim objPensionFunds As clsPensionFunds
                ' Shared by the AE fallback and the non-AE branch. The first fund that reaches a
                ' deduction takes off EePens1, and each later one takes off EePens2. Example:
                ' gross 1100, EePens1 40, EePens2 25 and two such funds give 1100 - 40 - 25 =
                ' 1035.
                Dim lblnFirstLoopCompleted As Boolean

                For Each objPayPensionFund In mcolPayPensionFunds.CollectionObj

                    If objPayPensionFund.AEPension Then

                        objPensionFunds = New clsPensionFunds

                        ' If the fund record cannot be loaded, the AE fund falls through to the
                        ' same EePens1/EePens2 rule as a non-AE fund.
                        If gobjVELRERIX.TorteTecSelectEntity("PensionFund", objPayPensionFund.FKPensionFund, objPensionFunds) Then

                            ' Only a fund whose first record has a net pay arrangement changes
                            ' figures here. Other loaded AE funds leave gross for tax and pay to
                            ' date untouched.
                            If objPensionFunds.Item(1).NetPayArrangement Then

                                ' Format$ rounds to the currency format, and the string is
                                ' converted back to Double on assignment. This subtracts from the
                                ' running GrossForTax, whereas CFPaytoDate is rebuilt from the
                                ' CFPayTD value each time.
                                .GrossForTax = Format$(.GrossForTax - CDbl(vobjPAYEX.EePens3) - CDbl(vobjPAYEX.EePens4), mstr_CURRENCY_FORMAT)

                                .CFPaytoDate = Format$(CDbl(vobjPAYEX.CFPayTD) - CDbl(vobjPAYEX.EePens3) - CDbl(vobjPAYEX.EePens4), mstr_CURRENCY_FORMAT)


                            End If

                        Else

                            ' PPP and SHP funds are skipped, so they neither deduct anything nor
                            ' set the first-fund flag.
                            If objPayPensionFund.FKLUPensionSchemeType <> lint_PersonalPensionPlanTypeIndex And _
                                objPayPensionFund.FKLUPensionSchemeType <> lint_StakeHolderPensionTypeIndex Then

                                If lblnFirstLoopCompleted = False Then

                                    .GrossForTax = .GrossForTax - CDbl(vobjPAYEX.EePens1)

                                    lblnFirstLoopCompleted = True

                                Else

                                    .GrossForTax = .GrossForTax - CDbl(vobjPAYEX.EePens2)

                                End If

                            End If

                        End If

                    Else

                        If objPayPensionFund.FKLUPensionSchemeType <> lint_PersonalPensionPlanTypeIndex And _
                            objPayPensionFund.FKLUPensionSchemeType <> lint_StakeHolderPensionTypeIndex Then

                            If lblnFirstLoopCompleted = False Then

                                .GrossForTax = .GrossForTax - CDbl(vobjPAYEX.EePens1)

                                lblnFirstLoopCompleted = True

                            Else

                                .GrossForTax = .GrossForTax - CDbl(vobjPAYEX.EePens2)

                            End If

                        End If

                    End If

                Next

            End If

            ' For a director on a deferred code, gross for NI adds brought-forward pay to date
            ' less the P45 gross pay. Example: basic 3000 + BF 9000 - P45 2000 gives 10000 before
            ' the NIC-able additions and deductions.
            If vblnDirectorWithDeferredCode = True Then

                .GrossForNic = CDbl(vobjPAYEX.BasicPay) + CDbl(vobjPAYEX.BFPayTD) - gobjGlobalData.CurrentEmployee.P45GP + _
                                    CDbl(vobjPAYEX.PayNoTaxNIC) + CDbl(vobjPAYEX.PayTaxNIC) - _
                                    CDbl(vobjPAYEX.DedTaxNIC) - _
                                    CDbl(vobjPAYEX.DedNoTaxNIC)
            Else

                ' Counts NIC-able additions whether taxable or not and subtracts NIC-able
                ' deductions. Non-NIC-able items and taxable benefits are left out.
                .GrossForNic = CDbl(vobjPAYEX.BasicPay) + CDbl(vobjPAYEX.PayNoTaxNIC) + CDbl(vobjPAYEX.PayTaxNIC) - _
                                    CDbl(vobjPAYEX.DedTaxNIC) - _
                                    CDbl(vobjPAYEX.DedNoTaxNIC)
            End If

            .PensionablePay = CDbl(vobjPAYEX.EePensPay1)
            .PensionablePay2 = CDbl(vobjPAYEX.EePensPay2)

            .ErPensionablePay = CDbl(vobjPAYEX.ErPensPay1)
            .ErPensionablePay2 = CDbl(vobjPAYEX.ErPensPay2)
            .ErPensionablePay3 = CDbl(vobjPAYEX.ErPensPay3)
            .PensionablePay3 = CDbl(vobjPAYEX.EePensPay3)

            .EmployeePension1 = CDbl(vobjPAYEX.EePens1)
            .EmployeePension2 = CDbl(vobjPAYEX.EePens2)
            .EmployerPension1 = CDbl(vobjPAYEX.ErPens1)
            .EmployerPension2 = CDbl(vobjPAYEX.ErPens2)
            .EmployerPension3 = CDbl(vobjPAYEX.ErPens3)
            .EmployeePension3 = CDbl(vobjPAYEX.EePens3)
            .EmployeePension4 = CDbl(vobjPAYEX.EePens4)

            .DeductionsTaxAllowableYesNICAllowableYes = CDbl(vobjPAYEX.DedTaxNIC)
            .DeductionsTaxAllowableYesNICAllowableNo = CDbl(vobjPAYEX.DedTaxNoNIC)
            .DeductionsTaxAllowableNoNICAllowableYes = CDbl(vobjPAYEX.DedNoTaxNIC)
            .DeductionsTaxAllowableNoNICAllowableNo = CDbl(vobjPAYEX.DedNoTaxNoNIC)

            .FreePaytoDate = CDbl(vobjPAYEX.FreePayTD)
            .AdditionalPaytoDate = CDbl(vobjPAYEX.AddPayTD)

            .TaxablePaytoDate = CDbl(vobjPAYEX.TaxPayTD)
            .TaxDueToDate = CDbl(vobjPAYEX.TaxDueTD)
            .KCodeTaxDue = CDbl(vobjPAYEX.KTaxDue)
            .KCodeRegLimit = CDbl(vobjPAYEX.KRegLimit)
            .TaxThisPeriod = CDbl(vobjPAYEX.TaxTP)
            .KCodeTaxUnpaid = CDbl(vobjPAYEX.CFKTax)
            .CFTaxPaid = CDbl(vobjPAYEX.CFTaxPaid)

            .TaxRebateHeld = CDbl(vobjPAYEX.RebateHeld)

            ' TaxSplit and TaxRate are read at indexes 0 to 4, so each must hold at least five
            ' entries; otherwise an index error goes to ErrLabel.
            dblTemp = CDbl(vobjPAYEX.TaxSplit(0))
            .TaxAmountAtRate1 = dblTemp
            dblTemp = CDbl(vobjPAYEX.TaxSplit(1))
            .TaxAmountAtRate2 = dblTemp
            dblTemp = CDbl(vobjPAYEX.TaxSplit(2))
            .TaxAmountAtRate3 = dblTemp
            dblTemp = CDbl(vobjPAYEX.TaxSplit(3))
            .TaxAmountAtRate4 = dblTemp
            dblTemp = CDbl(vobjPAYEX.TaxSplit(4))
            .TaxAmountAtRate5 = dblTemp

            ' Rates come from the fresh objPAYE, not from vobjPAYEX, so they follow the rate table
            ' for the global tax year.
            .TaxPercentage1 = objPAYE.TaxRate(0)
            .TaxPercentage2 = objPAYE.TaxRate(1)
            .TaxPercentage3 = objPAYE.TaxRate(2)
            .TaxPercentage4 = objPAYE.TaxRate(3)
            .TaxPercentage5 = objPAYE.TaxRate(4)

            .EmployeeNIRebatePension = CDbl(vobjPAYEX.EeRebate)
            .EmployerNIRebatePension = CDbl(vobjPAYEX.ErRebate)

            Dim objPayNI As clsPayNI

            ' A director with no NI record gets none of the NI fields below set, so those fields
            ' keep whatever robjPAYEData already held.
            If mObjPay.Director = True Then

                If mcolPayNIs.Count > 0 Then

                    ' Deferred-code and just-changed directors take the cumulative figures whole.
                    ' Other directors take only the part above what the first NI record has
                    ' brought forward.
                    If vblnDirectorWithDeferredCode = True Or mblnDirectorJustChangedToThirdNICode = True Then

                        ' Changes the first NI record in the form's collection. Setting objPayNI
                        ' to Nothing afterwards drops only the local reference.
                        objPayNI = mcolPayNIs.Item(1)

                        If mblnDirectorJustChangedToThirdNICode = True Then
                            ' The record takes the employee's current NI code before its
                            ' brought-forward totals are cleared.
                            objPayNI.FKLUNICode = gobjGlobalData.CurrentEmployee.FKLUNICode
                        End If

                        ' With these totals at zero, any later pass through the subtracting branch
                        ' below on this record takes nothing off.
                        objPayNI.BFAboveUELEarn = 0
                        objPayNI.BFCOutContributions = 0
                        objPayNI.BFCOutEarn = 0
                        objPayNI.BFEeT2ErTEarn = 0
                        objPayNI.BFErT2UELEarn = 0
                        objPayNI.BFET2UELEarn = 0
                        objPayNI.BFET2UAP = 0
                        objPayNI.BFUAP2UEL = 0
                        objPayNI.BFLEL2EeTEarn = 0
                        objPayNI.BFLEL2ETEarn = 0
                        objPayNI.BFNIEarnings = 0
                        objPayNI.BFNIEE = 0
                        objPayNI.BFNIEeRebate = 0
                        objPayNI.BFNIEeRefund = 0
                        objPayNI.BFNIER = 0
                        objPayNI.BFNIErRebate = 0
                        objPayNI.BFNIErRefund = 0
                        objPayNI.BFNIGrs = 0
                        objPayNI.BFNITotal = 0
                        objPayNI.BFUP2LELEarn = 0

                        objPayNI.BFET2UAP = 0
                        objPayNI.BFUAP2UEL = 0
                        objPayNI.BFLELToSecTEarn = 0
                        objPayNI.BFSecTToPriTEarn = 0
                        objPayNI.BFPriTToUAPEarn = 0
                        objPayNI.BFLELToPriTEarn = 0
                        objPayNI.BFPriTToSecTEarn = 0
                        objPayNI.BFSecTToUAPEarn = 0
                        objPayNI.BFSecT2UEL = 0
                        objPayNI.BFSecT2UEL = 0

                        objPayNI = Nothing

                        .EmployeeNIRebate = CDbl(vobjPAYEX.NIEeRebate)
                        .EmployerNIRebate = CDbl(vobjPAYEX.NIErRebate)

                        .EmployeeNI = CDbl(vobjPAYEX.NIEE)
                        .EmployeeNIAfterRebate = CDbl(vobjPAYEX.NIEEPaid)
                        .EmployerNI = CDbl(vobjPAYEX.NIER)
                        ' Adds EmployeeNI, not EmployeeNIAfterRebate, to the employer figure.
                        .TotalNI = .EmployeeNI + .EmployerNI

                        .UpToLELEarnings = CDbl(vobjPAYEX.UP2LELEarn)
                        ' Some targets share one source band, e.g. both TotalNIEarnings and
                        ' UpToLELEarnings come from UP2LELEarn.
                        .TotalNIEarnings = CDbl(vobjPAYEX.UP2LELEarn)
                        .LELToEeTEarnings = CDbl(vobjPAYEX.LEL2EeTEarn)
                        .LELToETEarnings = CDbl(vobjPAYEX.LEL2EeTEarn)
                        .EeTToErTEarnings = CDbl(vobjPAYEX.EeT2ErTEarn)
                        .ContractedOutEarnings = CDbl(vobjPAYEX.EeT2ErTEarn)
                        .ErTToUELEarnings = CDbl(vobjPAYEX.ErT2UELEarn)
                        .ETToUELEarnings = CDbl(vobjPAYEX.ErT2UELEarn)
                        .ContractedOutConts = CDbl(vobjPAYEX.ErT2UELEarn)
                        .AboveUELEarnings = CDbl(vobjPAYEX.AboveUEL)

                        .ETtoUAP = CDbl(vobjPAYEX.ET2UAPEarn)
                        .UAPtoUEL = CDbl(vobjPAYEX.UAP2UELEarn)

                        .LELtoSecTEarnings = CDbl(vobjPAYEX.LEL2SecTEarn)
                        .SecTtoPriTEarnings = CDbl(vobjPAYEX.SecT2PriTEarn)
                        .PriTtoUAPEarnings = CDbl(vobjPAYEX.PriT2UAPEarn)
                        .LELtoPriTEarnings = CDbl(vobjPAYEX.LEL2PriTEarn)
                        .PriTtoSecTEarnings = CDbl(vobjPAYEX.PriT2SecTEarn)
                        .SecTtoUAPEarnings = CDbl(vobjPAYEX.SecT2UAPEarn)
                        .SecTtoUELEarnings = CDbl(vobjPAYEX.SecT2UELEarn)


                    Else

                        ' Each value is the cumulative figure less the matching brought-forward
                        ' total on the first NI record. Example: NIEE 500 with BFNIEE 420 gives
                        ' EmployeeNI 80 for this period.
                        .EmployeeNIRebate = CDbl(vobjPAYEX.NIEeRebate) - mcolPayNIs.Item(1).BFNIEeRebate
                        .EmployerNIRebate = CDbl(vobjPAYEX.NIErRebate) - mcolPayNIs.Item(1).BFNIErRebate

                        .EmployeeNI = CDbl(vobjPAYEX.NIEE) - mcolPayNIs.Item(1).BFNIEE
                        .EmployeeNIAfterRebate = CDbl(vobjPAYEX.NIEEPaid) - mcolPayNIs.Item(1).BFNIEeRebate
                        .EmployerNI = CDbl(vobjPAYEX.NIER) - mcolPayNIs.Item(1).BFNIER
                        .TotalNI = .EmployeeNI + .EmployerNI

                        .UpToLELEarnings = CDbl(vobjPAYEX.UP2LELEarn) - mcolPayNIs.Item(1).BFUP2LELEarn
                        .TotalNIEarnings = CDbl(vobjPAYEX.UP2LELEarn) - mcolPayNIs.Item(1).BFNITotal
                        .LELToEeTEarnings = CDbl(vobjPAYEX.LEL2EeTEarn) - mcolPayNIs.Item(1).BFLEL2EeTEarn
                        .LELToETEarnings = CDbl(vobjPAYEX.LEL2EeTEarn) - mcolPayNIs.Item(1).BFLEL2ETEarn
                        .EeTToErTEarnings = CDbl(vobjPAYEX.EeT2ErTEarn) - mcolPayNIs.Item(1).BFEeT2ErTEarn
                        .ContractedOutEarnings = CDbl(vobjPAYEX.EeT2ErTEarn) - mcolPayNIs.Item(1).BFEeT2ErTEarn
                        .ErTToUELEarnings = CDbl(vobjPAYEX.ErT2UELEarn) - mcolPayNIs.Item(1).BFErT2UELEarn
                        .ETToUELEarnings = CDbl(vobjPAYEX.ErT2UELEarn) - mcolPayNIs.Item(1).BFET2UELEarn
                        .ContractedOutConts = CDbl(vobjPAYEX.ErT2UELEarn) - mcolPayNIs.Item(1).BFCOutContributions

                        If mblnCalcDirForLastPeriodNotAppDirNI = True Then
                            .AboveUELEarnings = CDbl(vobjPAYEX.AboveUEL) - mcolPayNIs.Item(1).BFAboveUELEarn
                        Else
                            .AboveUELEarnings = CDbl(vobjPAYEX.AboveUEL) - mcolPayNIs.Item(1).BFAboveUELEarn
                        End If

                        .ETtoUAP = CDbl(vobjPAYEX.ET2UAPEarn) - mcolPayNIs.Item(1).BFET2UAP
                        .UAPtoUEL = CDbl(vobjPAYEX.UAP2UELEarn) - mcolPayNIs.Item(1).BFUAP2UEL

                        .LELtoSecTEarnings = CDbl(vobjPAYEX.LEL2SecTEarn) - mcolPayNIs.Item(1).BFLELToSecTEarn
                        .SecTtoPriTEarnings = CDbl(vobjPAYEX.SecT2PriTEarn) - mcolPayNIs.Item(1).BFSecTToPriTEarn
                        ' On this path these two bands are set to zero instead of being
                        ' differenced.
                        .PriTtoUAPEarnings = 0
                        .LELtoPriTEarnings = CDbl(vobjPAYEX.LEL2PriTEarn) - mcolPayNIs.Item(1).BFLELToPriTEarn
                        .PriTtoSecTEarnings = CDbl(vobjPAYEX.PriT2SecTEarn) - mcolPayNIs.Item(1).BFPriTToSecTEarn
                        .SecTtoUAPEarnings = 0
                        .SecTtoUELEarnings = CDbl(vobjPAYEX.SecT2UELEarn) - mcolPayNIs.Item(1).BFSecT2UEL
                    End If
                End If


            Else

                ' Non-directors take the NI figures from vobjPAYEX unchanged.
                .EmployeeNIRebate = CDbl(vobjPAYEX.NIEeRebate)
                .EmployerNIRebate = CDbl(vobjPAYEX.NIErRebate)

                .EmployeeNI = CDbl(vobjPAYEX.NIEE)
                .EmployeeNIAfterRebate = CDbl(vobjPAYEX.NIEEPaid)
                .EmployerNI = CDbl(vobjPAYEX.NIER)
                .TotalNI = .EmployeeNI + .EmployerNI

                .UpToLELEarnings = CDbl(vobjPAYEX.UP2LELEarn)
                .TotalNIEarnings = CDbl(vobjPAYEX.UP2LELEarn)
                .LELToEeTEarnings = CDbl(vobjPAYEX.LEL2EeTEarn)
                .LELToETEarnings = CDbl(vobjPAYEX.LEL2EeTEarn)
                .EeTToErTEarnings = CDbl(vobjPAYEX.EeT2ErTEarn)
                .ContractedOutEarnings = CDbl(vobjPAYEX.EeT2ErTEarn)
                .ErTToUELEarnings = CDbl(vobjPAYEX.ErT2UELEarn)
                .ETToUELEarnings = CDbl(vobjPAYEX.ErT2UELEarn)
                .ContractedOutConts = CDbl(vobjPAYEX.ErT2UELEarn)
                .AboveUELEarnings = CDbl(vobjPAYEX.AboveUEL)

                .ETtoUAP = CDbl(vobjPAYEX.ET2UAPEarn)
                .UAPtoUEL = CDbl(vobjPAYEX.UAP2UELEarn)

                .LELtoSecTEarnings = CDbl(vobjPAYEX.LEL2SecTEarn)
                .SecTtoPriTEarnings = CDbl(vobjPAYEX.SecT2PriTEarn)
                .PriTtoUAPEarnings = CDbl(vobjPAYEX.PriT2UAPEarn)
                .LELtoPriTEarnings = CDbl(vobjPAYEX.LEL2PriTEarn)
                .PriTtoSecTEarnings = CDbl(vobjPAYEX.PriT2SecTEarn)
                .SecTtoUAPEarnings = CDbl(vobjPAYEX.SecT2UAPEarn)
                .SecTtoUELEarnings = CDbl(vobjPAYEX.SecT2UELEarn)

            End If

            .NICEmployerHoliday = CDbl(vobjPAYEX.NICErHol)
            .TargetNetPay = CDbl(vobjPAYEX.TargetNetPay)
            .NetToGrossPayAdjustment = CDbl(vobjPAYEX.N2GPayAdj)

            .StudentLoanDeduction = CDbl(vobjPAYEX.SLoanDedn)

            ' Sum of all four deduction classes, e.g. 20 + 30 + 10 + 5 = 65. It feeds the net pay
            ' check below.
            .OtherDeductions = CDbl(vobjPAYEX.DedTaxNIC) + CDbl(vobjPAYEX.DedTaxNoNIC) + CDbl(vobjPAYEX.DedNoTaxNIC) + CDbl(vobjPAYEX.DedNoTaxNoNIC)

            ' Statutory payments come from the pay record, not from vobjPAYEX.
            .SSP = mObjPay.SSP
            .SMP = mObjPay.SMP
            .SPP = mObjPay.SPP
            .SAP = mObjPay.SAP
            .SharedPL = mObjPay.SharedPL

            .CFTotalFreePayTD = CDbl(vobjPAYEX.FreePayTD)
            .CFTotalTaxablePayTD = CDbl(vobjPAYEX.TaxPayTD)

            ' Adds the rounding brought forward on the pay record to the calculated net pay.
            .NetPay = CDbl(vobjPAYEX.NetPay) + mObjPay.BFRound


            'JIRA 1065: Adjust net pay returned by the PAYE DLL by amount by which net pay considered will remain
            'unadjusted by the calculation in M24.4 (paragraph for NP/SSWMO) - that scheme type gives considered net pay of:
            'Gross pay including notified additions - tax - NI employee contribution - other deductions - EE pension contribution
            If mdblAdditionsTotalBeforeGrossUp > 0 Then

                Dim dblTempHoleCalc As Double
                ' Reads robjPAYEData's own fields, so every field used here must already be
                ' assigned above. Example: additions 2000 less tax 300, NI 150, other deductions
                ' 50, pensions 100 and student loan 0 gives 1400.
                dblTempHoleCalc = CDbl(robjPAYEData.TotalAdditions) - robjPAYEData.TaxThisPeriod - robjPAYEData.EmployeeNI - robjPAYEData.OtherDeductions - _
                    robjPAYEData.EmployeePension1 - robjPAYEData.EmployeePension2 - robjPAYEData.EmployeePension3 - robjPAYEData.EmployeePension4 - _
                    robjPAYEData.StudentLoanDeduction

                'Calculate difference between notional net pay considered (as described in M24.4) and net pay calculated by the DLL
                Dim dblTempNetPayDiff As Double
                ' Continuing the example: net pay of 1200 from mdblNetPayFromPAYEDLL gives 200,
                ' and taking off 150 of pre-gross-up additions leaves 50, which is then added to
                ' net pay.
                dblTempNetPayDiff = dblTempHoleCalc - mdblNetPayFromPAYEDLL

                'Then take off adjustments to notional net pay
                dblTempNetPayDiff -= mdblAdditionsTotalBeforeGrossUp

                ' A zero or negative difference leaves net pay alone.
                If dblTempNetPayDiff > 0 Then

                    'Adjust net pay
                    .NetPay += dblTempNetPayDiff

                End If

                ' Rounding to two places happens only on this path. Otherwise net pay stays at the
                ' vobjPAYEX value plus the brought-forward rounding.
                .NetPay = Math.Round(.NetPay, 2)

            End If

            ' Copied last. GrossForTax above already added the period value straight from
            ' vobjPAYEX.
            .TaxableBenefitTP = CDbl(vobjPAYEX.TaxableBenefitTP)
            .BFTaxableBenefit = CDbl(vobjPAYEX.BFTaxableBenefit)

        End With

        objPAYE = Nothing

        ' Reached only when no error occurred, so True is the only value this function ever
        ' returns.
        CopyPAYEData = True

        Exit Function

ErrLabel:

        ' Errors sourced from NORSAVEL are relabelled with this method's name. All errors are
        ' re-raised, so the caller never sees a False result.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.CopyPAYEData"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Reduces a pensionable pay amount by the percentage at index 2 of the tax-rate table for the
    ''' global tax year. Example: 500 at a rate of 20 gives 500 - 100 = 400. Errors, including a
    ''' nonzero PAYErr after Tax(), are re-raised rather than returned.
    ''' </summary>
    Private Function AdjustPensionablePayByBasicRateOfTax( _
        ByVal vdblPensionablePay As Double) As Double

        On Error GoTo ErrLabel

        Dim objPAYE As BELDAVO.PAYEX
        objPAYE = New BELDAVO.PAYEX

        objPAYE.PAYErr = 32767

        objPAYE.TaxYear = CShort(CInt(LeftString(gobjGlobalData.TaxYear, 4)))
        objPAYE.Tax()

        If objPAYE.PAYErr <> 0 Then

            Err.Raise(vbObjectError + 1, "frmMain.AdjustPensionablePayByBasicRateOfTax", "Error " & objPAYE.PAYErr & " - " & GetPAYEDLLErrorDescription(objPAYE.PAYErr) & " occurred in PAYE DLL")

        Else

            Dim dblTaxPercent As Double

            ' The rate is treated as a whole-number percentage, hence the division by 100. A rate
            ' of 0 returns the pay unchanged.
            dblTaxPercent = objPAYE.TaxRate(2)

            ' vdblPensionablePay is passed ByVal, so overwriting it here does not change the
            ' caller's variable.
            vdblPensionablePay = vdblPensionablePay - (vdblPensionablePay * (dblTaxPercent / 100))

        End If

        objPAYE = Nothing

        AdjustPensionablePayByBasicRateOfTax = vdblPensionablePay

        Exit Function

ErrLabel:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.AdjustPensionablePayByBasicRateOfTax"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

#End Region

End Class
