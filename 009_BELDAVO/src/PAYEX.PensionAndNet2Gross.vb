Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class PAYEX

    ''' <summary>
    ''' Validates the pension codes and contributions against the NI category, adjusts pensionable
    ''' pay for each pension, then sets EePens1 to 4 and ErPens1 to 3. PAYErr is 0 on success, 99 on
    ''' a runtime error, or the code of the failing check.
    ''' </summary>
    Public Sub Pension()

        ' The rebates are cleared first, so codes other than D and E, and any early exit, leave
        ' them at zero.
        EeRebate = 0
        ErRebate = 0

        Dim dblPensPay As Double
        Dim cnstHalfPenny As Decimal = 0.005

        ' A REGCHECK failure exits before the error handler is set, so PAYErr stays 99.
        REGCHECK()
        If PAYErr = 99 Then Exit Sub

        On Error GoTo PENSION_Err

        'Adjust pensionable pay for grossing up of non-taxable benefits.
        WorkplacePensions()

        PAYErr = 22
        ' Any Exit Sub in the code 1 checks leaves PAYErr at 23 for the caller.
        PAYErr = 23
        Pens1Scheme = UCase(Pens1Scheme)
        dblPensPay = PensPay

        ' "I" is handled as "H" in every check and calculation that follows.
        If Pens1Scheme = "I" Then
            Pens1Scheme = "H"
        End If

        'Validate PENSCODE1
        If LTrim(RTrim(Pens1Scheme)) <> "" Then
            ' Codes are compared as strings. Anything sorting before "A", or after "E" other than
            ' "H", is rejected.
            If Pens1Scheme < "A" Then
                Exit Sub
            ElseIf Pens1Scheme > "E" And Pens1Scheme <> "H" Then     ' 2016/17 change
                Exit Sub
            ElseIf Pens1Scheme = "A" And (UCase(NICode) <> "C" And UCase(NICode) <> "D" And UCase(NICode) <> "E" And UCase(NICode) <> "L" And UCase(NICode) <> "I" And UCase(NICode) <> "K") Then
                ' Only N.I. Category C, D, E, I, K and L are allowed together with PensCode 1
                Exit Sub
            ElseIf Pens1Scheme = "B" And (UCase(NICode) <> "A" And UCase(NICode) <> "B" And UCase(NICode) <> "C" And UCase(NICode) <> "J" And UCase(NICode) <> "X" And UCase(NICode) <> "M" And UCase(NICode) <> "Z" And UCase(NICode) <> "H") Then

                Exit Sub
            ElseIf Pens1Scheme = "B" And NICode = "c" Then
                Exit Sub
            ElseIf Pens1Scheme > "B" And Pens1Scheme < "F" And (UCase(NICode) <> "F" And UCase(NICode) <> "G" And UCase(NICode) <> "S") Then
                Exit Sub
            End If
        End If

        'Validate PENSION1
        PAYErr = 24
        ' A negative contribution is rejected only when it is a percentage. A negative weekly
        ' amount passes.
        If Pens1EeCont < 0 And Pens1EePerc = 0 Then Exit Sub
        If Pens1ErCont < 0 And Pens1ErPerc = 0 Then Exit Sub

        PAYErr = 25
        PAYErr = 26
        PAYErr = 27
        PAYErr = 28

        Pens2Scheme = UCase(Pens2Scheme)

        If Pens2Scheme = "I" Then Pens2Scheme = "H"

        'Validate PENSCODE2
        If LTrim(RTrim(Pens2Scheme)) <> "" Then
            ' With no code 1, only "H" is accepted as code 2. With code 1 "H", code 2 must also be
            ' "H".
            If LTrim(RTrim(Pens1Scheme)) = "" Then
                ' If P Code 1 is not provided, P Code 2 may only be "H" (= NPA).
                If Pens2Scheme <> "H" Then Exit Sub
            Else
                If Pens1Scheme = "H" Then
                    ' P Code 2 must also be "H" when P Code 1 is "H".
                    If Pens2Scheme <> "H" Then Exit Sub
                End If
            End If
        End If

        'Validate PENSION2
        PAYErr = 29
        If Pens2EeCont < 0 And Pens2EePerc = 0 Then Exit Sub
        If Pens2ErCont < 0 And Pens2ErPerc = 0 Then Exit Sub

        'Validate PENSION3, PENSION3EE/PENSION3ER
        PAYErr = 100
        ' Exits in the pension 3 and 4 checks leave PAYErr at 100.
        If Pens3EeCont < 0 And Pens3EePerc = 0 Then Exit Sub
        If Pens3ErCont < 0 And Pens3ErPerc = 0 Then Exit Sub
        If Pens4EeCont < 0 And Pens4EePerc = 0 Then Exit Sub
        PAYErr = 0

        ' -------------------------------------------------------------------------------------------
        PAYErr = 31
        PAYErr = 0

        ' Are these payments for net pay arrangement (gross + rebate) ?
        ' Exclude payments for 'Contracted out' as it is already calculated to incorporate the pension rebate
        If EeGrossLessBasicRateTax1 Then EePensPay1 = AdjustPensionablePayByBasicRateOfTax(PensPay)
        If ErGrossLessBasicRateTax1 Then ErPensPay1 = AdjustPensionablePayByBasicRateOfTax(PensPay)


        If EeCalcBetweenLELandUAP1 Then EePensPay1 = AdjustPensionablePayBetweenLELandUAP(PensPay)
        If ErCalcBetweenLELandUAP1 Then ErPensPay1 = AdjustPensionablePayBetweenLELandUAP(PensPay)

        If EeCalcBetweenLELandUEL1 Then EePensPay1 = AdjustPensionablePayByLimits(PensPay)
        If ErCalcBetweenLELandUEL1 Then ErPensPay1 = AdjustPensionablePayByLimits(PensPay)


        If EeGrossLessBasicRateTax2 Then EePensPay2 = AdjustPensionablePayByBasicRateOfTax(PensPay)
        If ErGrossLessBasicRateTax2 Then ErPensPay2 = AdjustPensionablePayByBasicRateOfTax(PensPay)

        If EeCalcBetweenLELandUAP2 Then EePensPay2 = AdjustPensionablePayBetweenLELandUAP(PensPay)
        If ErCalcBetweenLELandUAP2 Then ErPensPay2 = AdjustPensionablePayBetweenLELandUAP(PensPay)

        If EeCalcBetweenLELandUEL2 Then EePensPay2 = AdjustPensionablePayByLimits(PensPay)
        If ErCalcBetweenLELandUEL2 Then ErPensPay2 = AdjustPensionablePayByLimits(PensPay)


        If EeGrossLessBasicRateTax2 Then EePensPay2 = AdjustPensionablePayByBasicRateOfTax(PensPay)
        If ErGrossLessBasicRateTax2 Then ErPensPay2 = AdjustPensionablePayByBasicRateOfTax(PensPay)

        If EeCalcBetweenLELandUAP2 Then EePensPay2 = AdjustPensionablePayBetweenLELandUAP(PensPay)
        If ErCalcBetweenLELandUAP2 Then ErPensPay2 = AdjustPensionablePayBetweenLELandUAP(PensPay)

        If EeCalcBetweenLELandUEL2 Then EePensPay2 = AdjustPensionablePayByLimits(PensPay)
        If ErCalcBetweenLELandUEL2 Then ErPensPay2 = AdjustPensionablePayByLimits(PensPay)


        ' Pension 3 is based on PensPay3 rather than PensPay, and this call comes before the
        ' pension 3 adjustments below.
        CalculateAEPensionablePayAdjustByThresholds()

        ' EePensPay4 always takes the same basis as the employee side of pension 3; pension 4 has
        ' no basis flags of its own.
        If EeGrossLessBasicRateTax3 Then EePensPay3 = AdjustPensionablePayByBasicRateOfTax(PensPay3) : EePensPay4 = AdjustPensionablePayByBasicRateOfTax(PensPay3)
        If ErGrossLessBasicRateTax3 Then ErPensPay3 = AdjustPensionablePayByBasicRateOfTax(PensPay3)

        If EeCalcBetweenLELandUAP3 Then EePensPay3 = AdjustPensionablePayBetweenLELandUAP(PensPay3) : EePensPay4 = AdjustPensionablePayBetweenLELandUAP(PensPay3)
        If ErCalcBetweenLELandUAP3 Then ErPensPay3 = AdjustPensionablePayBetweenLELandUAP(PensPay3)

        If EeCalcBetweenLELandUEL3 Then EePensPay3 = AdjustPensionablePayByLimits(PensPay3) : EePensPay4 = AdjustPensionablePayByLimits(PensPay3)
        If ErCalcBetweenLELandUEL3 Then ErPensPay3 = AdjustPensionablePayByLimits(PensPay3)


        If EeGrossLessBasicRateTax3 Then EePensPay3 = AdjustPensionablePayByBasicRateOfTax(PensPay3) : EePensPay4 = AdjustPensionablePayByBasicRateOfTax(PensPay3)
        If ErGrossLessBasicRateTax3 Then ErPensPay3 = AdjustPensionablePayByBasicRateOfTax(PensPay3)

        If EeCalcBetweenLELandUAP3 Then EePensPay3 = AdjustPensionablePayBetweenLELandUAP(PensPay3) : EePensPay4 = AdjustPensionablePayBetweenLELandUAP(PensPay3)
        If ErCalcBetweenLELandUAP3 Then ErPensPay3 = AdjustPensionablePayBetweenLELandUAP(PensPay3)

        If EeCalcBetweenLELandUEL3 Then EePensPay3 = AdjustPensionablePayByLimits(PensPay3) : EePensPay4 = AdjustPensionablePayByLimits(PensPay3)
        If ErCalcBetweenLELandUEL3 Then ErPensPay3 = AdjustPensionablePayByLimits(PensPay3)

        ' These run after every other adjustment, so an above-LEL flag overrides any basis chosen
        ' earlier.
        If EeCalcAboveLEL1 Then EePensPay1 = AdjustPensionablePayAboveLEL(PensPay)                      ' Pension1EE
        If ErCalcAboveLEL1 Then ErPensPay1 = AdjustPensionablePayAboveLEL(PensPay)                      ' Pension1ER

        If EeCalcAboveLEL2 Then EePensPay2 = AdjustPensionablePayAboveLEL(PensPay)                      ' Pension2EE
        If ErCalcAboveLEL2 Then ErPensPay2 = AdjustPensionablePayAboveLEL(PensPay)                      ' Pension2ER

        If EeCalcAboveLEL3 Then EePensPay3 = AdjustPensionablePayAboveLEL(PensPay3) : EePensPay4 = AdjustPensionablePayAboveLEL(PensPay3)  ' Pension3EE
        If ErCalcAboveLEL3 Then ErPensPay3 = AdjustPensionablePayAboveLEL(PensPay3)                      ' Pension3ER

        If PAYErr <> 0 Then Exit Sub

        ' ------------------------------------------------------------------------------------------


        Select Case Pens1Scheme
            Case "A" ' Age Reduced
                ' When the Perc flag is zero, Cont is a percentage of the adjusted pensionable
                ' pay. Otherwise it is an amount per week multiplied by PensWks.
                If Pens1EePerc = 0 Then
                    EePens1 = EePensPay1 * Pens1EeCont / 100
                    ' Adding a half penny and then truncating to pence rounds half up. For
                    ' example, 61.725 becomes 61.73 and 61.724 becomes 61.72.
                    EePens1 = VB.Fix((EePens1 + cnstHalfPenny) * 100) / 100    '  Round to nearest
                Else
                    EePens1 = Pens1EeCont * PensWks
                End If
                If Pens1ErPerc = 0 Then
                    ErPens1 = ErPensPay1 * Pens1ErCont / 100
                    ErPens1 = VB.Fix((ErPens1 + cnstHalfPenny) * 100) / 100    '  Round to nearest
                Else
                    ErPens1 = Pens1ErCont * PensWks
                End If

            Case "B" ' Full
                If Pens1EePerc = 0 Then
                    EePens1 = EePensPay1 * Pens1EeCont / 100
                    EePens1 = VB.Fix((EePens1 + cnstHalfPenny) * 100) / 100    '  Round to nearest
                Else
                    EePens1 = Pens1EeCont * PensWks
                End If
                If Pens1ErPerc = 0 Then
                    ErPens1 = ErPensPay1 * Pens1ErCont / 100
                    ErPens1 = VB.Fix((ErPens1 + cnstHalfPenny) * 100) / 100    '  Round to nearest
                Else
                    ErPens1 = Pens1ErCont * PensWks
                End If
            Case "C" 'Pension Rebate
                ' Gross up by the Basic Rate of tax
                ' Then recalculate the Pension based on the above amount.

                COMP()
                ' Only the employee pension is assigned for code C. ErPens1 is left as it was
                ' after COMP.
                If Pens1EePerc = 0 Then
                    EePens1 = EePensPay1 * Pens1EeCont / 100
                    EePens1 = VB.Fix((EePens1 + cnstHalfPenny) * 100) / 100    '  Round to nearest
                Else
                    EePens1 = Pens1EeCont * PensWks
                End If

            Case "D" 'Contracted-Out Salary Related
                COMP()
                ' Save the current EE/ER rebates
                EeRebate = EePens1
                ErRebate = ErPens1

                ' Recalculate current EE/ER Pensions by adding the current rebate...
                ' EE Pension
                If Pens1EePerc = 0 Then
                    EePens1 = EePensPay1 * Pens1EeCont / 100
                    EePens1 = VB.Fix((EePens1 + cnstHalfPenny) * 100) / 100    '  Round to nearest
                Else
                    EePens1 = Pens1EeCont * PensWks
                End If
                ' add back EE rebate so the Pension is the full contribution from the EE.
                EePens1 = EePens1 + EeRebate

                ' ER Pension
                If Pens1ErPerc = 0 Then
                    ErPens1 = ErPensPay1 * Pens1ErCont / 100
                    ErPens1 = VB.Fix((ErPens1 + cnstHalfPenny) * 100) / 100    '  Round to nearest
                Else
                    ErPens1 = Pens1ErCont * PensWks
                End If
                ' add back ER rebate so the Pension is the full contribution from the ER.
                ErPens1 = ErPens1 + ErRebate

                ' As ER pays the rebate, remove the rebate from the Pension.
                ' (Also remove from the EE pension, but add on to ER so the total of the EE/ER pension is unchanged.)
                If Pens1ErPays Then
                    EePens1 = EePens1 - EeRebate
                    ErPens1 = ErPens1 + EeRebate
                End If


            Case "E" 'Contracted-Out Money Purchase
                COMP()
                ' Save the current EE/ER rebates
                EeRebate = EePens1
                ErRebate = ErPens1

                ' Recalculate current EE/ER Pensions by taking off the current rebate...
                If Pens1EePerc = 0 Then
                    EePens1 = EePensPay1 * Pens1EeCont / 100
                    EePens1 = VB.Fix((EePens1 + cnstHalfPenny) * 100) / 100    '  Round to nearest
                Else
                    EePens1 = Pens1EeCont * PensWks
                End If
                ' Don't want to recalculate from current rebate, as this may
                ' be incorrect the 2nd time round.
                If EeRebate > EePens1 Then EePens1 = EeRebate

                If Pens1ErPerc = 0 Then
                    ErPens1 = ErPensPay1 * Pens1ErCont / 100
                    ErPens1 = VB.Fix((ErPens1 + cnstHalfPenny) * 100) / 100    '  Round to nearest
                Else
                    ErPens1 = Pens1ErCont * PensWks
                End If

                ' Don't want to recalculate from current rebate, as this may
                ' be incorrect the 2nd time round.
                If ErRebate > ErPens1 Then ErPens1 = ErRebate

                ' As ER pays the rebate, recalculate by adding the EE rebate to the ER rebate.
                If Pens1ErPays Then
                    ErPens1 = ErPens1 + EeRebate
                End If

            Case "H" 'No Pension
                ' Calculate with no basis and rate
                If Pens1EePerc = 0 Then
                    EePens1 = EePensPay1 * Pens1EeCont / 100
                    EePens1 = VB.Fix((EePens1 + cnstHalfPenny) * 100) / 100    '  Round to nearest
                Else
                    EePens1 = Pens1EeCont * PensWks
                End If
                If Pens1ErPerc = 0 Then
                    ErPens1 = ErPensPay1 * Pens1ErCont / 100
                    ErPens1 = VB.Fix((ErPens1 + cnstHalfPenny) * 100) / 100    '  Round to nearest
                Else
                    ErPens1 = Pens1ErCont * PensWks
                End If

        End Select

        ' The employee's adjusted pay for pension 2 is written back to PensPay2. PensPay3 is
        ' updated the same way below.
        PensPay2 = EePensPay2

        Select Case Pens2Scheme
            Case "F" ' Full
                If Pens2EePerc = 0 Then
                    EePens2 = EePensPay2 * Pens2EeCont / 100
                    EePens2 = VB.Fix((EePens2 + cnstHalfPenny) * 100) / 100    '  Round to nearest
                Else
                    EePens2 = Pens2EeCont * PensWks
                End If
                If Pens2ErPerc = 0 Then
                    ErPens2 = ErPensPay2 * Pens2ErCont / 100
                    ErPens2 = VB.Fix((ErPens2 + cnstHalfPenny) * 100) / 100    '  Round to nearest
                Else
                    ErPens2 = Pens2ErCont * PensWks
                End If

            Case "G" ' Spouse full, Child Full
                If Pens2EePerc = 0 Then
                    EePens2 = EePensPay2 * Pens2EeCont / 100
                    EePens2 = VB.Fix((EePens2 + cnstHalfPenny) * 100) / 100    '  Round to nearest
                Else
                    EePens2 = Pens2EeCont * PensWks
                End If
                If Pens2ErPerc = 0 Then
                    ErPens2 = ErPensPay2 * Pens2ErCont / 100
                    ErPens2 = VB.Fix((ErPens2 + cnstHalfPenny) * 100) / 100    '  Round to nearest
                Else
                    ErPens2 = Pens2ErCont * PensWks
                End If

            Case "H" ' No Pension
                If Pens2EePerc = 0 Then
                    EePens2 = EePensPay2 * Pens2EeCont / 100
                    EePens2 = VB.Fix((EePens2 + cnstHalfPenny) * 100) / 100    '  Round to nearest
                Else
                    EePens2 = Pens2EeCont * PensWks
                End If
                If Pens2ErPerc = 0 Then
                    ErPens2 = ErPensPay2 * Pens2ErCont / 100
                    ErPens2 = VB.Fix((ErPens2 + cnstHalfPenny) * 100) / 100    '  Round to nearest
                Else
                    ErPens2 = Pens2ErCont * PensWks
                End If
        End Select

        PensPay3 = EePensPay3

        If NetPayArrangementPens3 = qgPensionCalculationOperation.qgPensionCalculationOperationNetPayArrangement Then
            If Pens3EePerc = 0 Then
                EePens3 = EePensPay3 * Pens3EeCont / 100
                ' Pension 3 uses RoundUptoNextPenny, while pensions 1, 2 and 4 use half-penny
                ' rounding.
                EePens3 = RoundUptoNextPenny(EePens3)
            Else
                ' With a weekly amount of zero or less, EePens3 keeps its previous value instead
                ' of being recalculated.
                If Pens3EeCont > 0 Then
                    EePens3 = Pens3EeCont * PensWks
                End If
            End If
            If Pens4EePerc = 0 Then
                EePens4 = EePensPay4 * Pens4EeCont / 100
                EePens4 = VB.Fix((EePens4 + cnstHalfPenny) * 100) / 100    '  Round to nearest
            Else
                If Pens4EeCont > 0 Then
                    EePens4 = Pens4EeCont * PensWks
                End If
            End If
            If Pens3ErPerc = 0 Then
                ErPens3 = ErPensPay3 * Pens3ErCont / 100
                ErPens3 = RoundUptoNextPenny(ErPens3)
            Else
                If Pens3ErCont > 0 Then
                    ErPens3 = Pens3ErCont * PensWks
                End If
            End If
        Else
            If Pens3EePerc = 0 Then
                EePens3 = EePensPay3 * Pens3EeCont / 100
                EePens3 = RoundUptoNextPenny(EePens3)
            Else

                If Pens3EeCont > 0 Then
                    EePens3 = Pens3EeCont * PensWks
                End If
            End If

            If Pens4EePerc = 0 Then
                EePens4 = EePensPay4 * Pens4EeCont / 100
                EePens4 = VB.Fix((EePens4 + cnstHalfPenny) * 100) / 100    '  Round to nearest
            Else
                If Pens4EeCont > 0 Then
                    EePens4 = Pens4EeCont * PensWks
                End If
            End If

            If Pens3ErPerc = 0 Then
                ErPens3 = ErPensPay3 * Pens3ErCont / 100
                ErPens3 = RoundUptoNextPenny(ErPens3)
            Else
                If Pens3ErCont > 0 Then
                    ErPens3 = Pens3ErCont * PensWks
                End If
            End If
        End If

        PAYErr = 0
        Exit Sub
PENSION_Err:
        PAYErr = 99

    End Sub

    ''' <summary>
    ''' Adjust the pensionable pay by the current rate of basic tax.
    ''' </summary>
    ''' <param name="vdblPensionablePay">Pensionable pay for a particular pension (1, 2 or 3)</param>
    ''' <returns>The current pensionable pay minus the tax.</returns>
    Private Function AdjustPensionablePayByBasicRateOfTax(ByVal vdblPensionablePay As Double) As Double

        ' Calculate the basic tax rate
        ' 2016/17 change
        On Error GoTo ADJUSTPAYBYTAX_ERR

        ' PAYErr is preset to a nonzero value so that only a Tax() run ending at 0 counts as
        ' success. Otherwise the function returns 0 and PAYErr keeps Tax's value.
        PAYErr = 32767
        Tax()
        If PAYErr = 0 Then
            Dim dblBasicTaxRate As Double = taxrates(qtRateType.qbasicrate, 1)
            ' The rate is a percentage. For example, 1000.00 at a basic rate of 20 gives 800.00.
            Return vdblPensionablePay - (vdblPensionablePay * (dblBasicTaxRate / 100))
        End If

        Exit Function

ADJUSTPAYBYTAX_ERR:
        PAYErr = 99
    End Function


    ' 2016/17 change
    Public Sub NET2GROSS(Optional ByVal vblnNICalcWeekly As Boolean = False, Optional ByVal vstrPayFrequency As String = "", Optional ByVal vintenmNetToGrossPensionOperation As Integer = 0)
        Dim vblnIsFirstTime As Boolean

        Dim dblPensPay As Double
        vblnIsFirstTime = True
        dblPensPay = PensPay

        'Clean up any value previouly entered
        N2GPayAdj = 0

        On Error GoTo NET2GROSS_ERR

        '   The first time round, there are no previous adjustments.
        If N2GCnt = 0 Then
            N2GPayAdj = TargetNetPay
            N2GCnt = N2GCnt + 1
        End If
        ' Stop EePens3 being incremented twice
        If vintenmNetToGrossPensionOperation = 2 Then 'NetPay then
            ' EePens3 is cleared once, before the loop, and Pension is not run inside the loop for
            ' operation 2.
            EePens3 = 0
        End If
Top:

        If AdjPens <> 0 Then
            ' dblPensPay holds PensPay as it was on entry, so each pass rebuilds pensionable pay
            ' from that value plus the running adjustment instead of compounding earlier passes.
            PensPay = CDec(dblPensPay) + N2GPayAdj
        End If

        If vblnNICalcWeekly Then
            PayFreq = vstrPayFrequency
        End If


        If Not GrossUpableAddition Then
            ' Operations 0 and 1 rerun pensionable pay and pensions on every pass. Operation 2,
            ' and any GrossUpableAddition, skip them here.
            If vintenmNetToGrossPensionOperation = 0 Or vintenmNetToGrossPensionOperation = 1 Then
                SetPenionablePay(False)
                Pension()
            End If
        End If

        If PAYErr <> 0 Then Exit Sub

        Tax()

        If PAYErr <> 0 Then Exit Sub

        ' NI is always worked weekly in this mode. PayFreq is still "W" after NIC, and the next
        ' pass sets it back before pensions and tax run.
        If vblnNICalcWeekly Then
            PayFreq = "W"
        End If

        NIC()
        If PAYErr <> 0 Then Exit Sub

        If TaxYear > 1999 And SLoanInd Then
            SLoan()
        End If

        If PAYErr <> 0 Then Exit Sub

        RecalculateNetPay()

        ' Passes stop once net pay is within half a penny of the target.
        If System.Math.Abs(NetPay - TargetNetPay) >= 0.005 Then
            '   find difference between the taret net pay we wanted and the net pay we actually got
            ' (both are negative numbers)
            N2GPayAdj = N2GPayAdj + (TargetNetPay - NetPay)
            N2GCnt = N2GCnt + 1
            ' Set a maximum.
            If N2GCnt > 100 Then
                PAYErr = 95
                Exit Sub
            End If

            GoTo Top
        End If
        ' The purpose of this code is to gross up the payment.
        ' It first calls SetPensionable() and Pension(), then adjusts the pensionable pay if necessary,
        ' before calculating the net pay based on this value and the target net pay.
        ' The difference between the target and current net pay is then used as the basis for the pensionable pay in the second time round.
        ' In this second time round, it does not call SetPenionable() and Pension() again, as the EE pension due to the adjustment
        ' of the pensionable pay will already have been adjusted and are affecting the current net pay.
        If Not GrossUpableAddition Then

            If vblnIsFirstTime Then

                If vintenmNetToGrossPensionOperation = 2 Then 'NetPay then

                    'recalculate EE pension based on aquired NetPay and overwrite
                    RecalculatePension()

                    'Calculate the difference between the target net pay and current net pay 
                    TargetNetPay = TargetNetPay - EePens1 - EePens2 - EePens3 - EePens4

                    vblnIsFirstTime = False
                    ' Rounding errors are to be expected, so instead of ensuring to the cent
                    ' check the calculated net pay during the second time round.
                    GoTo Top
                ElseIf EECalcAELowerAndUpper3 Or ERCalcAELowerAndUpper3 Then
                    ' Recalculate ER Pension for AE Lower & Upper calculations
                    RecalculatePension()
                    vblnIsFirstTime = False
                    GoTo Top
                End If
            Else
                ' It was not the first time around, and the targetnetpay may have changed.
                ' Only loop back around to the top of the procedure for relief at source
                ' when the net pay does not agree with the target net pay.
                If vintenmNetToGrossPensionOperation = 2 And NetPayArrangementPens3 = qgPensionCalculationOperation.qgPensionCalculationOperationNetPayArrangement _
                    Or vintenmNetToGrossPensionOperation = 1 And NetPayArrangementPens3 = qgPensionCalculationOperation.qgPensionCalculationOperationReliefAtSource Then
                    RecalculatePension()
                    RecalculateNetPay()
                    ' This uses the same half-penny tolerance and pass limit as above, and
                    ' only operation 1 loops back from here.
                    If System.Math.Abs(NetPay - TargetNetPay) >= 0.005 And vintenmNetToGrossPensionOperation = 1 Then
                        N2GCnt = N2GCnt + 1
                        If N2GCnt > 100 Then
                            PAYErr = 95
                            Exit Sub
                        End If
                        GoTo Top
                    End If
                End If

            End If
        End If

        PAYErr = 0
        Exit Sub
NET2GROSS_ERR:
        PAYErr = 99

    End Sub

    ''' <summary>
    ''' Reruns pensionable pay and Pension with both QE threshold flags cleared, passing True to
    ''' SetPenionablePay where the main loop passes False.
    ''' </summary>
    Private Sub RecalculatePension()

        EEPensionablePayAdjustedByQEThresholds = False
        ERPensionablePayAdjustedByQEThresholds = False

        SetPenionablePay(True)
        Pension()
    End Sub

End Class
