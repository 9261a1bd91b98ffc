' Rolls a pay period's figures forward into brought-forward (BF) totals and works out pension and
' SSP amounts for the pay record held on the form. The BF routines add each current-period figure
' on mObjPay and on the NI records in mcolPayNIs to its BF counterpart, or zero the BF figures
' when a clear is requested. AssignBFValues picks which NI record receives the NI carry-forward,
' using the employee's director settings and NI code. CalculatePensionablePay and
' CalculatePensionDeductions read the shared addition, deduction and pension fund collections.
' CalculateSSP asks the PAYEX object for the weekly rate and returns the period's SSP and adjusted
' basic pay by reference.
#Region " Imports "
Imports VELRERIX
Imports NORMEVEX
Imports BELDAVO
Imports TelreNia1718
#End Region

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Constants "
#End Region
#Region " Variables "
#End Region
#Region " Methods "

    ''' <summary>
    ''' Rolls one NI record forward. When vblnClearBFNI is False, each current-period figure is
    ''' added to its BF counterpart and most current figures are then zeroed. When True, the BF and
    ''' current figures are zeroed both on robjPayNI and on item 1 of mcolPayNIs, so both restart
    ''' from nothing. Returns True whenever it runs to the end.
    ''' </summary>
    Private Function AssignBFNIForDirectorsAdditionalNICode(ByRef robjPayNI As clsPayNI, Optional ByVal vblnClearBFNI As Boolean = False) As Boolean

        With robjPayNI
            If vblnClearBFNI = True Then

                'Just blank out the previous payroll number values
                .BFNIEarnings = 0
                .BFNIGrs = 0
                .BFUP2LELEarn = 0
                .BFLEL2ETEarn = 0
                .BFLEL2EeTEarn = 0
                .BFEeT2ErTEarn = 0
                .BFErT2UELEarn = 0
                .BFET2UELEarn = 0
                .BFET2UAP = 0
                .BFUAP2UEL = 0
                .BFAboveUELEarn = 0
                .BFNIEE = 0
                .BFNIER = 0
                .BFNITotal = 0
                .BFNIEeRebate = 0
                .BFNIErRebate = 0
                .BFNIEeRefund = 0
                .BFNIErRefund = 0
                .BFCOutEarn = 0
                .BFCOutContributions = 0
                .BFLELToSecTEarn = 0
                .BFSecTToPriTEarn = 0
                .BFPriTToUAPEarn = 0
                .BFLELToPriTEarn = 0
                .BFPriTToSecTEarn = 0
                .BFSecTToUAPEarn = 0
                .BFSecT2UEL = 0

                'Clear the current month values
                .NIEarnings = 0
                .UP2LELEarn = 0
                .EeT2ErTEarn = 0
                .ErT2UELEarn = 0
                .ET2UELEarn = 0
                .LEL2EeTEarn = 0
                .ET2UAP = 0
                .UAP2UEL = 0
                .AboveUELEarn = 0
                .NIEE = 0
                .NIEeRebate = 0
                .NIER = 0
                .NIErRebate = 0
                .NIEeRefund = 0
                .NIErRefund = 0
                .COutContributions = 0
                .LELToSecTEarn = 0
                .SecTToPriTEarn = 0
                .PriTToUAPEarn = 0
                .SecT2UEL = 0

                'Clear the single BF NI item
                With mcolPayNIs.Item(1)
                ' Item 1 of mcolPayNIs is cleared whichever record robjPayNI is, so the collection
                ' must hold at least one item. If robjPayNI is that same item, the clearing is
                ' simply repeated.
                .BFNIEarnings = 0
                .BFNIGrs = 0
                .BFUP2LELEarn = 0
                .BFLEL2ETEarn = 0
                .BFLEL2EeTEarn = 0
                .BFEeT2ErTEarn = 0
                .BFErT2UELEarn = 0
                .BFET2UELEarn = 0
                .BFET2UAP = 0
                .BFUAP2UEL = 0
                .BFAboveUELEarn = 0
                .BFNIEE = 0
                .BFNIER = 0
                .BFNITotal = 0
                .BFNIEeRebate = 0
                .BFNIErRebate = 0
                .BFNIEeRefund = 0
                .BFNIErRefund = 0
                .BFCOutEarn = 0
                .BFCOutContributions = 0
                .BFLELToSecTEarn = 0
                .BFSecTToPriTEarn = 0
                .BFPriTToUAPEarn = 0
                .BFLELToPriTEarn = 0
                .BFPriTToSecTEarn = 0
                .BFSecTToUAPEarn = 0
                .BFSecT2UEL = 0

                'Clear the current month values
                .NIEarnings = 0
                .UP2LELEarn = 0
                .EeT2ErTEarn = 0
                .ErT2UELEarn = 0
                .ET2UELEarn = 0
                .LEL2EeTEarn = 0
                .ET2UAP = 0
                .UAP2UEL = 0
                .AboveUELEarn = 0
                .NIEE = 0
                .NIEeRebate = 0
                .NIER = 0
                .NIErRebate = 0
                .NIEeRefund = 0
                .NIErRefund = 0
                .COutContributions = 0
                .LELToSecTEarn = 0
                .SecTToPriTEarn = 0
                .PriTToUAPEarn = 0
                .LELToPriTEarn = 0
                .PriTToSecTEarn = 0
                .SecTToUAPEarn = 0
                .SecT2UEL = 0
                End With
            Else
            ' Each BF total becomes the old BF plus this period. For example, BFNIEarnings 1000
            ' plus NIEarnings 500 gives 1500.
            .BFNIEarnings = .BFNIEarnings + .NIEarnings
            .BFNIGrs = .BFNIGrs + .NIGrs
            .BFUP2LELEarn = .BFUP2LELEarn + .UP2LELEarn
            .BFLEL2ETEarn = .BFLEL2ETEarn + .LEL2ETEarn
            .BFLEL2EeTEarn = .BFLEL2EeTEarn + .LEL2EeTEarn
            .BFEeT2ErTEarn = .BFEeT2ErTEarn + .EeT2ErTEarn
            .BFErT2UELEarn = .BFErT2UELEarn + .ErT2UELEarn
            .BFET2UELEarn = .BFET2UELEarn + .ET2UELEarn
            .BFET2UAP = .BFET2UAP + .ET2UAP
            .BFUAP2UEL = .BFUAP2UEL + .UAP2UEL
            .BFAboveUELEarn = .BFAboveUELEarn + .AboveUELEarn
            .BFLELToSecTEarn = .BFLELToSecTEarn + .LELToSecTEarn
            .BFSecTToPriTEarn = .BFSecTToPriTEarn + .SecTToPriTEarn
            ' BFPriTToUAPEarn is reset to zero rather than accumulated, here and in both branches
            ' of AssignBFValues.
            .BFPriTToUAPEarn = 0
            .BFLELToPriTEarn = .BFLELToPriTEarn + .LELToPriTEarn
            .BFPriTToSecTEarn = .BFPriTToSecTEarn + .PriTToSecTEarn
            .BFSecTToUAPEarn = .BFSecTToUAPEarn + .SecTToUAPEarn
            .BFSecT2UEL = .BFSecT2UEL + .SecT2UEL
            .BFNITotal = .BFNITotal + .NITotal
            .BFNIEeRebate = .BFNIEeRebate + .NIEeRebate
            .BFNIErRebate = .BFNIErRebate + .NIErRebate

            ' Refunds build up gross in their own BF fields and are also taken off the NI totals
            ' below. For example, NIEE 200 with NIEeRefund 30 raises BFNIEeRefund by 30 and BFNIEE
            ' by 170.
            .BFNIEeRefund = .BFNIEeRefund + .NIEeRefund
            .BFNIErRefund = .BFNIErRefund + .NIErRefund

            'Net of refunds
            .BFNIEE = .BFNIEE + .NIEE - .NIEeRefund
            .BFNIER = .BFNIER + .NIER - .NIErRefund

            .BFCOutEarn = .BFCOutEarn + .COutEarn
            .BFCOutContributions = .BFCOutContributions + .COutContributions
            'Fix clearing NIs may need to bee cleared in SchemeChange and EmployeeStarter
            'Clear the current month values
            .NIEarnings = 0
            .UP2LELEarn = 0
            .EeT2ErTEarn = 0
            .ErT2UELEarn = 0
            .ET2UELEarn = 0
            .LEL2EeTEarn = 0
            .ET2UAP = 0
            .UAP2UEL = 0
            .AboveUELEarn = 0
            .NIEE = 0
            .NIEeRebate = 0
            .NIER = 0
            .NIErRebate = 0
            .NIEeRefund = 0
            .NIErRefund = 0
            .COutContributions = 0
            .LELToSecTEarn = 0
            .SecTToPriTEarn = 0
            .PriTToUAPEarn = 0
            .LELToPriTEarn = 0
            .PriTToSecTEarn = 0
            .SecTToUAPEarn = 0
            .SecT2UEL = 0
            End If
        End With

        AssignBFNIForDirectorsAdditionalNICode = True

    End Function


    ''' <summary>
    ''' Adds the current statutory payment, tax and gross figures on mObjPay into its BF fields. It
    ''' then picks one record in mcolPayNIs to take the NI carry-forward and either accumulates into
    ''' that record or clears it. vlngLastPKPay is used only to fetch refund-only NI records for the
    ''' refund totals. Returns True when it completes.
    ''' </summary>
    Private Function AssignBFValues(ByVal vlngLastPKPay As Integer) As Boolean

        'Add the current months values from the clsPayNIs to the BF values in clsPayNIs
        With mObjPay
            .BFSSP = .BFSSP + .SSP
            .BFSMP = .BFSMP + .SMP
            .BFSPP = .BFSPP + .SPP
            .BFSharedPL = .BFSharedPL + .SharedPL
            .BFOSPP = .BFOSPP + .OSPP
            .BFSAP = .BFSAP + .SAP
            .BFSLoan = .BFSLoan + .SLoanDedn
            .BFWFTC = .BFWFTC + .TaxCredits
            .BFTaxGrs = .BFTaxGrs + .TaxGrs
            .BFTaxableBenefit = .BFTaxableBenefit + .TaxableBenefitTP
            .BFGP = .BFGP + .GrossPay
            ' The tax sum passes through FormatString with the currency format before it is
            ' stored. BFForeignTax is reformatted the same way, but nothing is added to it.
            .BFTax = FormatString(.BFTax + .Tax, mstr_CURRENCY_FORMAT)
            .BFForeignTax = FormatString(.BFForeignTax, mstr_CURRENCY_FORMAT)
            ' These two are replaced rather than added to: BFKTax takes the unpaid K tax and
            ' BFRound takes the carried-forward rounding.
            .BFKTax = .KTaxUnpaid
            .BFRound = .CFRound

            ' Holidays taken come from the current employee, not from the pay record.
            .BFHolsTaken = gobjGlobalData.CurrentEmployee.HolsTaken
        End With

        'ACCR-818 - In TALMEVIK, the NI logic assigns the BF NI to the "last" spn / fKLUNIcode in the clsPayNIs Collection.
        'However, just because a spn is the "last" spn processed, it doesn't neccessarily mean that it's the spn which
        'an employee is working under any given time. Therefore this logic sets the NI Bf to the NI with the same fKLUNIcode
        'as the fKLUNIcode assigned in the payroll history for that employee.

        If mcolPayNIs.Count > 0 Then
            ' Zero means no record has matched yet. Both branches fall back to 1, so the chosen
            ' index always lies within the non-empty collection.
            Dim intMatchingIndex As Integer
            If gobjGlobalData.CurrentEmployee.Director Then

                ' When director NI rules apply, the first NI record always takes the
                ' carry-forward.
                If gobjGlobalData.CurrentEmployee.ApplyDirectorNIRules = True Then
                    'Applying Director NI rules
                    intMatchingIndex = 1
                Else
                    'Not applying Director NI rules

                    If mcolPayNIs.Count <= 1 Then
                        'There's only one NI so use that
                        intMatchingIndex = 1
                    Else
                        'SR 994 Use last employer NI before director
                        'Use the last NI that has the same fKLUNIcode as the director
                        For L_intCounter As Integer = 1 To mcolPayNIs.Count
                            ' The loop does not exit on a match, so the last matching record wins.
                            ' For example, with codes A, B, A and an employee code of A, index 3
                            ' is chosen. Matching here uses the employee's code, not the pay
                            ' record's code.
                            If mcolPayNIs.Item(L_intCounter).FKLUNICode = gobjGlobalData.CurrentEmployee.FKLUNICode Then
                                intMatchingIndex = L_intCounter
                            End If
                        Next
                        ' If no record carries the director's code, the first record is used.
                        If intMatchingIndex = 0 Then intMatchingIndex = 1
                        'Now move the Bf values from each NI back to the code
                        'assigned to the employee, clearing the original NI
                        For L_intCounter As Integer = 1 To mcolPayNIs.Count
                            ' The current banded earnings and NI of every other record are folded
                            ' into the chosen record's BF fields. The other records' own values
                            ' are left as they are. For example, with two records and index 2
                            ' chosen, item 1 NIEarnings 300 plus item 2 BFNIEarnings 1000 gives
                            ' 1300 here, and item 2's own NIEarnings 500 is added further down,
                            ' giving 1800.
                            If L_intCounter <> intMatchingIndex Then
                                'Assign the earnings values BF
                                mcolPayNIs.Item(intMatchingIndex).BFUP2LELEarn += mcolPayNIs.Item(L_intCounter).UP2LELEarn
                                mcolPayNIs.Item(intMatchingIndex).BFLEL2ETEarn += mcolPayNIs.Item(L_intCounter).LEL2ETEarn
                                mcolPayNIs.Item(intMatchingIndex).BFLEL2EeTEarn += mcolPayNIs.Item(L_intCounter).LEL2EeTEarn
                                mcolPayNIs.Item(intMatchingIndex).BFET2UAP += mcolPayNIs.Item(L_intCounter).ET2UAP
                                mcolPayNIs.Item(intMatchingIndex).BFUAP2UEL += mcolPayNIs.Item(L_intCounter).UAP2UEL
                                mcolPayNIs.Item(intMatchingIndex).BFAboveUELEarn += mcolPayNIs.Item(L_intCounter).AboveUELEarn

                                mcolPayNIs.Item(intMatchingIndex).BFNIEarnings += mcolPayNIs.Item(L_intCounter).NIEarnings
                                mcolPayNIs.Item(intMatchingIndex).BFNIGrs += mcolPayNIs.Item(L_intCounter).NIGrs
                                mcolPayNIs.Item(intMatchingIndex).BFNIEE += mcolPayNIs.Item(L_intCounter).NIEE
                                mcolPayNIs.Item(intMatchingIndex).BFNIER += mcolPayNIs.Item(L_intCounter).NIER

                                mcolPayNIs.Item(intMatchingIndex).BFLELToSecTEarn += mcolPayNIs.Item(L_intCounter).LELToSecTEarn
                                mcolPayNIs.Item(intMatchingIndex).BFSecTToPriTEarn += mcolPayNIs.Item(L_intCounter).SecTToPriTEarn
                                mcolPayNIs.Item(intMatchingIndex).BFPriTToUAPEarn = 0
                                mcolPayNIs.Item(intMatchingIndex).BFLELToPriTEarn += mcolPayNIs.Item(L_intCounter).LELToPriTEarn
                                mcolPayNIs.Item(intMatchingIndex).BFPriTToSecTEarn += mcolPayNIs.Item(L_intCounter).PriTToSecTEarn
                                mcolPayNIs.Item(intMatchingIndex).BFSecTToUAPEarn += mcolPayNIs.Item(L_intCounter).SecTToUAPEarn
                                mcolPayNIs.Item(intMatchingIndex).BFSecT2UEL += mcolPayNIs.Item(L_intCounter).SecT2UEL
                            End If
                        Next
                    End If
                End If
            Else
                'not a director
                If mcolPayNIs.Count = 1 Then
                    'There's only one NI so use that
                    intMatchingIndex = 1
                Else
                    'Find out what is the correct index.
                    For L_intCounter As Integer = 1 To mcolPayNIs.Count
                        ' For non-directors, the pay record's NI code is matched and the loop
                        ' stops at the first hit. For example, codes A, B, A with pay code A
                        ' choose index 1.
                        If mObjPay.FKLUNICode = mcolPayNIs.Item(L_intCounter).FKLUNICode Then
                            intMatchingIndex = L_intCounter
                            Exit For
                        End If
                    Next
                End If
            End If

            ' This also covers a non-director whose pay code matches no record.
            If intMatchingIndex = 0 Then intMatchingIndex = 1

            With mcolPayNIs.Item(intMatchingIndex)
                ' The flag is reset before the clear, so the blank-out happens on one run only.
                ' The next run accumulates again. The mObjPay NI totals are zeroed together with
                ' the chosen record so the two stay in step.
                If gobjGlobalData.CurrentEmployee.ClearDirectorBFNI = True Then
                    gobjGlobalData.CurrentEmployee.ClearDirectorBFNI = False
                    'Just blank out the previous payroll number values
                    .BFNIEarnings = 0
                    .BFNIGrs = 0
                    mObjPay.BFNIEarnings = 0
                    mObjPay.BFNIGrs = 0
                    .BFUP2LELEarn = 0
                    .BFLEL2ETEarn = 0
                    .BFLEL2EeTEarn = 0
                    .BFEeT2ErTEarn = 0
                    .BFErT2UELEarn = 0
                    .BFET2UELEarn = 0
                    .BFET2UAP = 0
                    .BFUAP2UEL = 0
                    .BFAboveUELEarn = 0
                    .BFNIEE = 0
                    .BFNIER = 0
                    .BFNITotal = 0
                    .BFNIEeRebate = 0
                    .BFNIErRebate = 0
                    .BFNIEeRefund = 0
                    .BFNIErRefund = 0
                    .BFLELToSecTEarn = 0
                    .BFSecTToPriTEarn = 0
                    .BFPriTToUAPEarn = 0
                    .BFLELToPriTEarn = 0
                    .BFPriTToSecTEarn = 0
                    .BFSecTToUAPEarn = 0
                    .BFSecT2UEL = 0
                    .BFCOutEarn = 0
                    .BFCOutContributions = 0
                    'Clear the current month values
                    .NIEeRefund = 0
                    ' Only the refunds are zeroed among the current-month figures. The other
                    ' current values stay on the record.
                    .NIErRefund = 0

                Else 'No request to clear got forward NI values
                    'Add the current months values from the clsPayNIs to the BF values in clsPayNIs
                    .BFNIEarnings += .NIEarnings
                    .BFNIGrs += .NIGrs
                    ' mObjPay mirrors the chosen record's new NI earnings and gross totals, not
                    ' just this period's amounts.
                    mObjPay.BFNIEarnings = .BFNIEarnings
                    mObjPay.BFNIGrs = .BFNIGrs
                    .BFUP2LELEarn += .UP2LELEarn
                    .BFLEL2ETEarn += .LEL2ETEarn
                    .BFLEL2EeTEarn += .LEL2EeTEarn
                    .BFEeT2ErTEarn += .EeT2ErTEarn
                    .BFErT2UELEarn += .ErT2UELEarn
                    .BFET2UELEarn += .ET2UELEarn
                    .BFET2UAP += .ET2UAP
                    .BFUAP2UEL += .UAP2UEL
                    .BFAboveUELEarn += .AboveUELEarn
                    .BFLELToSecTEarn += .LELToSecTEarn
                    .BFSecTToPriTEarn += .SecTToPriTEarn
                    .BFPriTToUAPEarn = 0
                    .BFLELToPriTEarn += .LELToPriTEarn
                    .BFPriTToSecTEarn += .PriTToSecTEarn
                    .BFSecTToUAPEarn += .SecTToUAPEarn
                    .BFSecT2UEL += .SecT2UEL

                    'Do not use SPOI as It can be wrong after we have run CalculatePayTotals
                    .BFNITotal += .NITotal
                    .BFNIEeRebate += .NIEeRebate
                    .BFNIErRebate += .NIErRebate

                    'Retrieve Previous year BlankNIRefund
                    Dim objUpdatedPayNIs As New clsPayNIs
                    'Our BFNIRefund is from BFNIEeRefund + NIEeRefund
                    If modDeclarations.gobjVELRERIX.TorteTecSelectPayNIsWithRefundsOnly(vlngLastPKPay, objUpdatedPayNIs) = True Then
                        'Set BFNIRefund to the previous year NIRefund
                        .BFNIEeRefund = objUpdatedPayNIs.Item(1).BFNIEeRefund + objUpdatedPayNIs.Item(1).NIEeRefund
                        .BFNIErRefund = objUpdatedPayNIs.Item(1).BFNIErRefund + objUpdatedPayNIs.Item(1).NIErRefund
                    Else
                        'Add NIEeRefund
                        .BFNIEeRefund = .BFNIEeRefund + .NIEeRefund
                        .BFNIErRefund = .BFNIErRefund + .NIErRefund
                    End If

                    'Net of refunds
                    .BFNIEE = .BFNIEE + .NIEE - .NIEeRefund
                    .BFNIER = .BFNIER + .NIER - .NIErRefund

                    'Current Month OutSide
                    .BFCOutEarn = .BFCOutEarn + .COutEarn
                    ' The BF NI totals below subtract the current refund even when the BF refund
                    ' came from the lookup.
                    .BFCOutContributions = .BFCOutContributions + .COutContributions
                    'Clear the current month values
                    .NIEeRefund = 0
                    ' Refunds are zeroed once they have been used. Unlike
                    ' AssignBFNIForDirectorsAdditionalNICode, the other current-month NI figures
                    ' are left in place here.
                    .NIErRefund = 0
                End If
            End With
        End If

        AssignBFValues = True

    End Function

    'This function will calculate the total pensionable of the Current PayPeriod in question. 
    Private Function CalculatePensionablePay() As Double

        ' Errors are re-raised to the caller. The source is renamed only when it is exactly
        ' "NORSAVEL", ignoring case.
        On Error GoTo PROC_ERR

        ' blnHour and blnPension are declared outside the loops and are not reset on each pass.
        Dim blnHour As Boolean, blnPension As Boolean
        Dim blnSuccess As Boolean
        Dim dblCurrentPensionableAmount As Double, dblCurrentDeductableAmount As Double, dblPensionRise As Double, objAdditionDeduction As clsAdditionDeductions
        Dim dblRunningpensionablePay As Double, dblTotalAmount As Double

        dblCurrentPensionableAmount = 0
        dblCurrentDeductableAmount = 0
        dblRunningpensionablePay = 0
        dblTotalAmount = 0
        blnSuccess = True

        Dim objAddition As VELRERIX.clsPayAdditionDeduction
        Dim objDeductions As VELRERIX.clsPayAdditionDeduction

        ' Each addition's definition is fetched by FKAdditionDeduction, and the Pension flag on
        ' the first item of the result decides whether the addition counts. When the lookup
        ' returns False, the flags keep the values from the previous addition, or False for the
        ' first one.
        For Each objAddition In mcolPayAdditions.CollectionObj

            objAdditionDeduction = New VELRERIX.clsAdditionDeductions
            blnSuccess = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", objAddition.FKAdditionDeduction, objAdditionDeduction)
            If blnSuccess = True Then
                If objAdditionDeduction.Item(1).Pension = True Then
                    blnPension = True
                Else
                    blnPension = False
                End If
                If objAddition.Hours = True Then
                    blnHour = True
                Else
                    blnHour = False
                End If
            End If

            If blnHour = True Then
                ' For hourly additions, Rate is formatted to four decimals and converted back
                ' before multiplying. For example, 7.5 hours at 12.34567 becomes 7.5 × 12.3457 =
                ' 92.59275.
                dblTotalAmount = objAddition.NumberOfHours * Format(objAddition.Rate, "###################0.0000")
            Else
                dblTotalAmount = objAddition.Amount
            End If
            If blnPension = True Then
                ' The amount is added unrounded, so 92.59275 adds 92.59275.
                dblCurrentPensionableAmount = dblCurrentPensionableAmount + dblTotalAmount
            End If

        Next objAddition

        ' Deductions have no hours path; their Amount is used as it stands. The pension flag comes
        ' from the same lookup, with the same carry-over when the lookup fails.
        For Each objDeductions In mcolPayDeductions.CollectionObj
            objAdditionDeduction = New VELRERIX.clsAdditionDeductions
            blnSuccess = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", objDeductions.FKAdditionDeduction, objAdditionDeduction)
            If blnSuccess = True Then
                If objAdditionDeduction.Item(1).Pension = True Then
                    blnPension = True
                Else
                    blnPension = False
                End If
            End If

            dblTotalAmount = objDeductions.Amount
            If blnPension = True Then
                dblCurrentDeductableAmount = dblCurrentDeductableAmount + dblTotalAmount
            End If

        Next objDeductions

        'Now calculate the pensionable pay rise

        dblPensionRise = dblCurrentPensionableAmount + mObjPay.BasicPay + mObjPay.SSP + mObjPay.SMP - dblCurrentDeductableAmount

        objAddition = Nothing
        objAdditionDeduction = Nothing

        ' Pensionable pay = pension additions + basic pay + SSP + SMP - pension
        ' deductions. Example: 93 + 2000 + 100 + 0 - 50 = 2143.
        CalculatePensionablePay = dblPensionRise
PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.CalculatePensionablePay"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Sums each fund's employee pension deduction, using one rule per fund in this order of
    ''' precedence. An AE fund with a percentage AVC takes that percentage of pay. Otherwise an AE
    ''' fund with a positive EmpAVCValue takes that fixed amount. Otherwise an EmployeePercentage
    ''' fund takes EePercent of pay. Any other fund takes the fixed MPEE. For example, pay 2143 at 5
    ''' percent gives 107.15. The total passes through the "#.00" format before it is returned as a
    ''' Double. An empty collection adds nothing.
    ''' </summary>
    Private Function CalculatePensionDeductions(ByVal vdblPensionablePay As Double, ByVal vcolPayPensionFunds As clsPayPensionFunds) As Double

        On Error GoTo PROC_ERR

        Dim dblCalculatedEEPension As Double, dblPensionDeduction As Double
        Dim dblAVCDeduction As Double
        Dim objPayPensionFund As VELRERIX.clsPayPensionFund

        For Each objPayPensionFund In vcolPayPensionFunds.CollectionObj

            With objPayPensionFund
                If .AEPension = True And .EeAVCPercentage = True Then
                    ' For example, pensionable pay 2143 with EEPerAVCValue 3 gives 64.29.
                    dblAVCDeduction = vdblPensionablePay * (.EEPerAVCValue / 100)
                    dblPensionDeduction = dblPensionDeduction + dblAVCDeduction
                Else
                    ' objPayPensionFund.AEPension is the same field as .AEPension inside the With
                    ' block.
                    If (objPayPensionFund.AEPension = True) And (.EmpAVCValue > 0) Then
                        dblPensionDeduction = dblPensionDeduction + .EmpAVCValue
                    Else
                        If .EmployeePercentage = True Then
                            dblCalculatedEEPension = vdblPensionablePay * (.EePercent / 100)
                            dblPensionDeduction = dblPensionDeduction + dblCalculatedEEPension
                        Else
                            'Simple Monetary Amount
                            dblPensionDeduction = dblPensionDeduction + .MPEE 'money pension employee
                        End If
                    End If
                End If
            End With
        Next objPayPensionFund

        objPayPensionFund = Nothing

        CalculatePensionDeductions = FormatString(dblPensionDeduction, "#.00")
PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.CalculatePensionDeductions"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


    ''' <summary>
    ''' Returns the period's SSP in rdblSSP and the adjusted basic pay in rdblBasicPay. Both are
    ''' written only when SSP is actually worked out. It returns False only when the rate lookup
    ''' reports an error, and in that case both outputs are left unchanged.
    ''' </summary>
    Private Function CalculateSSP(ByRef robjPAYEX As BELDAVO.PAYEX, ByRef rdblBasicPay As Double, ByRef rdblSSP As Double) As Boolean
        On Error GoTo PROC_ERR

        Dim dblWeekRate As Double
        Dim dblBasicPay As Double
        Dim dblSSP As Double

        CalculateSSP = True

        dblBasicPay = 0
        dblSSP = 0

        'Do we pay SSP ?
        If mObjPay.SSPDays = 0 Then
            ' With no SSP days, the stored SSP is copied only into the local, and the jump to
            ' PROC_EXIT skips the by-reference writes. Both outputs keep the caller's values and
            ' the result is True.
            dblSSP = mObjPay.SSP
            GoTo PROC_EXIT
        End If

        'Calculate SSP
        With robjPAYEX
            ' PAYErr is preset to a non-zero value, so the check below passes only if SSPRATES
            ' writes 0 to it.
            .PAYErr = &H7FFF
            'Get the current weekly rate
            .SSPRATES()
            If .PAYErr <> 0 Then
                'Display a suitable error message
                Call DisplayPAYEDLLErrorMessage(.PAYErr)
                CalculateSSP = False
                GoTo PROC_EXIT
            End If

            ' SSP is the share of standard days off sick times the weekly rate, rounded to two
            ' places. For example, 3 of 5 days at 116.75 gives 70.05.
            dblWeekRate = CDbl(.SSPWklyRate)

            'Now work out SSP for this period
            dblSSP = (mObjPay.SSPDays / mObjPay.SSPStdDays) * dblWeekRate

            'Bug 04473 Rounding for Regulation on Serious Mistakes
            dblSSP = Math.Round(dblSSP, 2)

            'Now make adjustment to basic pay
            dblBasicPay = rdblBasicPay

            ' For example, with basic pay 2000 and SSP 70.05: case 0 gives 1929.95, case 1 gives
            ' 0, and case 2 or any other value leaves 2000.
            Select Case mObjPay.SSPBasicAdj
                Case 0 'Deduct SSP from basic pay
                    dblBasicPay = dblBasicPay - dblSSP
                Case 1 'Set basic pay to zero
                    dblBasicPay = 0
                Case 2 'Don't touch basic pay
            End Select

            rdblBasicPay = dblBasicPay
            rdblSSP = dblSSP

        End With

PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.CalculateSSP"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
#End Region
End Class
