' Computes payroll figures on the shared PAYEX fields: employer NI on holiday pay, employee and
' employer pension contributions for each scheme, and the part of pensionable pay that falls
' between the qualifying-earnings thresholds. Results are left in class fields or returned, and
' every routine signals a runtime failure by setting PAYErr to 99 in its error handler. NICHOLIDAY
' must call REGCHECK and then NIC in that order, and it saves the NI fields before NIC and
' restores them afterwards. PensionCalculation uses COMP's output for schemes C, D and E.
' PensionablePayBetweenQEThresholds calls WorkplacePensions before it reads any threshold.
Option Strict Off
Option Explicit On

Partial Public Class PAYEX

    'Public Functions
    Public Sub NICHOLIDAY()
        'Calculates employer NI Contributions at the standard rate for holiday pay.
        'The result is returned in NICErHol; all other NI values are restored.
        On Error GoTo NICERR
        ' The CUR locals hold snapshots of the NI fields that are written back after NIC, so the
        ' caller's own NI results survive this side calculation.
        Dim CURTOT As Decimal
        Dim CUREE As Decimal
        Dim CURER As Decimal
        Dim CURCODE As String
        Dim CUREERe As Decimal
        Dim CURERRe As Decimal
        Dim CUREE2E As Decimal
        Dim CURER2U As Decimal

        ' If REGCHECK leaves PAYErr at 99, the routine returns before touching any field, and
        ' NICErHol keeps its earlier value.
        REGCHECK()

        If PAYErr = 99 Then Exit Sub

        CURTOT = TotNI
        CUREE = NIEE
        CURER = NIER
        CURCODE = NICode
        CUREERe = NIEeRebate
        CURERRe = NIErRebate
        CUREE2E = EeT2ErTEarn
        CURER2U = ErT2UELEarn
        Dim CURCONTOUT = NIContOut

        ' Forcing code "A" and clearing NIContOut makes NIC run at the standard category, whatever
        ' the employee's own code and NIContOut setting are.
        NICode = "A"
        NIContOut = 0

        NIC()

        ' NICErHol is written only when NIC finishes with PAYErr 0. Otherwise it keeps its
        ' previous value, and the restore below still runs.
        If PAYErr = 0 Then
            NICErHol = NIER
        End If

        ' The restore runs whether or not NIC reported an error through PAYErr. A runtime error
        ' that jumps to NICERR bypasses it, so the fields then hold whatever NIC left in them.
        TotNI = CURTOT
        NIEE = CUREE
        NIER = CURER
        NICode = CURCODE
        NIEeRebate = CUREERe
        NIErRebate = CURERRe
        EeT2ErTEarn = CUREE2E
        ErT2UELEarn = CURER2U
        NIContOut = CURCONTOUT

        Exit Sub

NICERR:
        PAYErr = 99
    End Sub

    ''' <summary>
    ''' Every contribution here is either a percentage of pensionable pay rounded to pence, used
    ''' when the matching Perc field is zero, or a fixed per-week amount multiplied by PensWks, used
    ''' when that field is nonzero.
    ''' </summary>
    Public Sub PensionCalculation(ByRef vblnMainPension As Boolean, ByRef vstrSchemeTypeLetter As String,
                                  ByRef vblnEePensionPercentage As Boolean, ByRef vdblEePensionPercentage As Double, ByRef vdblEePensionValue As Double,
                                  ByRef vblnErPensionPercentage As Boolean, ByRef vdblErPensionPercentage As Double, ByRef vdblErPensionValue As Double,
                                  ByRef vblnEeGrossLessBasicRateTax As Boolean, ByRef vblnErGrossLessBasicRateTax As Boolean,
                                  ByRef vblnEeCalcBetweenLELandUAP As Boolean, ByRef vblnErCalcBetweenLELandUAP As Boolean,
                                  ByRef vblnEeCalcBetweenLELandUEL As Boolean, ByRef vblnErCalcBetweenLELandUEL As Boolean)
        On Error GoTo INERR

        ' Fix truncates toward zero, so adding half a penny first rounds a positive amount to the
        ' nearest penny. For example, 61.728 + 0.005 = 61.733, times 100 is 6173.3, Fix gives 6173
        ' and the result is 61.73. By the same steps 61.722 becomes 61.72.
        Dim Fiddle As Decimal = 0.005D

        ' UCase makes the scheme letter match case-insensitively. Clearing PAYErr stops an earlier
        ' failure from being reported for this call.
        vstrSchemeTypeLetter = UCase(vstrSchemeTypeLetter)
        PAYErr = 0

        Select Case vstrSchemeTypeLetter
            Case "A"
                If Pens1EePerc = 0 Then
                    'Pence fiddle - this will ensure precise pence amount
                    EePens1 = (PensPay * Pens1EeCont) / 100
                    EePens1 = Fix((EePens1 + Fiddle) * 100) / 100
                Else
                    EePens1 = Pens1EeCont * PensWks
                End If
                If Pens1ErPerc = 0 Then
                    'Pence fiddle - this will ensure precise pence amount
                    ErPens1 = (PensPay * Pens1ErCont) / 100
                    ErPens1 = Fix((ErPens1 + Fiddle) * 100) / 100
                Else
                    ErPens1 = Pens1ErCont * PensWks
                End If
            Case "B"
                If Pens1EePerc = 0 Then
                    'Pence fiddle - this will ensure precise pence amount
                    EePens1 = (PensPay * Pens1EeCont) / 100
                    EePens1 = Fix((EePens1 + Fiddle) * 100) / 100
                Else
                    EePens1 = Pens1EeCont * PensWks
                End If
                If Pens1ErPerc = 0 Then
                    'Pence fiddle - this will ensure precise pence amount
                    ErPens1 = (PensPay * Pens1ErCont) / 100
                    ErPens1 = Fix((ErPens1 + Fiddle) * 100) / 100
                Else
                    ErPens1 = Pens1ErCont * PensWks
                End If
            ' Whatever COMP leaves in EePens1 and ErPens1 stands as the scheme 1 result, with no
            ' further calculation.
            Case "C"
                COMP()
            Case "D"
                COMP()
                ' COMP's amounts are kept as rebates and added on top of the scheme's own
                ' contributions. For example, a rebate of 10 plus an own employee contribution of
                ' 50 gives EePens1 = 60.
                EeRebate = EePens1
                ErRebate = ErPens1
                If Pens1EePerc = 0 Then
                    'Pence fiddle - this will ensure precise pence amount
                    EePens1 = (PensPay * Pens1EeCont) / 100
                    EePens1 = Fix((EePens1 + Fiddle) * 100) / 100
                Else
                    EePens1 = Pens1EeCont * PensWks
                End If
                EePens1 = EePens1 + EeRebate
                If Pens1ErPerc = 0 Then
                    'Pence fiddle - this will ensure precise pence amount
                    ErPens1 = (PensPay * Pens1ErCont) / 100
                    ErPens1 = Fix((ErPens1 + Fiddle) * 100) / 100
                Else
                    ErPens1 = Pens1ErCont * PensWks
                End If
                ErPens1 = ErPens1 + ErRebate
                ' When the employer pays, the employee's rebate moves across. In the example above
                ' EePens1 drops back to 50, and ErPens1 rises by 10.
                If Pens1ErPays <> 0 Then
                    EePens1 = EePens1 - EeRebate
                    ErPens1 = ErPens1 + EeRebate
                End If
            Case "E"
                COMP()
                EeRebate = EePens1
                ErRebate = ErPens1
                If Pens1EePerc = 0 Then
                    'Pence fiddle - this will ensure precise pence amount
                    EePens1 = (PensPay * Pens1EeCont) / 100
                    EePens1 = Fix((EePens1 + Fiddle) * 100) / 100
                Else
                    EePens1 = Pens1EeCont * PensWks
                End If
                ' For E the rebate acts as a floor rather than an addition. With a rebate of 10
                ' and an own contribution of 8, the employee pays 10; with 12, the employee pays
                ' 12.
                If EeRebate > EePens1 Then EePens1 = EeRebate
                If Pens1ErPerc = 0 Then
                    'Pence fiddle - this will ensure precise pence amount
                    ErPens1 = (PensPay * Pens1ErCont) / 100
                    ErPens1 = Fix((ErPens1 + Fiddle) * 100) / 100
                Else
                    ErPens1 = Pens1ErCont * PensWks
                End If
                If ErRebate > ErPens1 Then ErPens1 = ErRebate

                ' Here the employee's rebate is added to the employer side, but EePens1 is not
                ' reduced, unlike the D case.
                If Pens1ErPays <> 0 Then
                    ErPens1 = ErPens1 + EeRebate
                End If
            Case "H", "I"
                If Pens1EePerc = 0 Then
                    'Pence fiddle - this will ensure precise pence amount
                    EePens1 = (PensPay * Pens1EeCont) / 100
                    EePens1 = Fix((EePens1 + Fiddle) * 100) / 100
                Else
                    EePens1 = Pens1EeCont * PensWks
                End If
                If Pens1ErPerc = 0 Then
                    'Pence fiddle - this will ensure precise pence amount
                    ErPens1 = (PensPay * Pens1ErCont) / 100
                    ErPens1 = Fix((ErPens1 + Fiddle) * 100) / 100
                Else
                    ErPens1 = Pens1ErCont * PensWks
                End If
            Case "F"
                If Pens2EePerc = 0 Then
                    'Pence fiddle - this will ensure precise pence amount
                    EePens2 = (PensPay2 * Pens2EeCont) / 100
                    EePens2 = Fix((EePens2 + Fiddle) * 100) / 100
                Else
                    EePens2 = Pens2EeCont * PensWks
                End If
                If Pens2ErPerc = 0 Then
                    'Pence fiddle - this will ensure precise pence amount
                    ErPens2 = (PensPay2 * Pens2ErCont) / 100
                    ErPens2 = Fix((ErPens2 + Fiddle) * 100) / 100
                Else
                    ErPens2 = Pens2ErCont * PensWks
                End If
            Case "G"
                If Pens2EePerc = 0 Then
                    'Pence fiddle - this will ensure precise pence amount
                    EePens2 = (PensPay2 * Pens2EeCont) / 100
                    EePens2 = Fix((EePens2 + Fiddle) * 100) / 100
                Else
                    EePens2 = Pens2EeCont * PensWks
                End If
                If Pens2ErPerc = 0 Then
                    'Pence fiddle - this will ensure precise pence amount
                    ErPens2 = (PensPay2 * Pens2ErCont) / 100
                    ErPens2 = Fix((ErPens2 + Fiddle) * 100) / 100
                Else
                    ErPens2 = Pens2ErCont * PensWks
                End If
            Case "H"

                If Pens2EePerc = 0 Then
                    'Pence fiddle - this will ensure precise pence amount
                    EePens2 = (PensPay2 * Pens2EeCont) / 100
                    EePens2 = Fix((EePens2 + Fiddle) * 100) / 100
                Else
                    EePens2 = Pens2EeCont * PensWks
                End If
                If Pens2ErPerc = 0 Then
                    'Pence fiddle - this will ensure precise pence amount
                    ErPens2 = (PensPay2 * Pens2ErCont) / 100
                    ErPens2 = Fix((ErPens2 + Fiddle) * 100) / 100
                Else
                    ErPens2 = Pens2ErCont * PensWks
                End If
        End Select

        ' Schemes 3 and 4 are calculated on each call that gets this far, whatever the scheme
        ' letter. Both are based on PensPay, not PensPay2, and only scheme 3 gets an employer
        ' share here.
        If NetPayArrangementPens3 = qgPensionCalculationOperation.qgPensionCalculationOperationNetPayArrangement Then
            If Pens3EePerc = 0 Then
                'Pence fiddle - this will ensure precise pence amount
                EePens3 = (PensPay * Pens3EeCont) / 100
                EePens3 = Fix((EePens3 + Fiddle) * 100) / 100
            Else
                EePens3 = Pens3EeCont * PensWks
            End If
            If Pens4EePerc = 0 Then
                'Pence fiddle - this will ensure precise pence amount
                EePens4 = (PensPay * Pens4EeCont) / 100
                EePens4 = Fix((EePens4 + Fiddle) * 100) / 100
            Else
                EePens4 = Pens4EeCont * PensWks
            End If
            If Pens3ErPerc = 0 Then
                'Pence fiddle - this will ensure precise pence amount
                ErPens3 = (PensPay * Pens3ErCont) / 100
                ErPens3 = Fix((ErPens3 + Fiddle) * 100) / 100
            Else
                ErPens3 = Pens3ErCont * PensWks
            End If
        Else
            If Pens3EePerc = 0 Then
                'Pence fiddle - this will ensure precise pence amount
                EePens3 = (PensPay * Pens3EeCont) / 100
                EePens3 = Fix((EePens3 + Fiddle) * 100) / 100
            Else
                EePens3 = Pens3EeCont * PensWks
            End If
            If Pens4EePerc = 0 Then
                'Pence fiddle - this will ensure precise pence amount
                EePens4 = (PensPay * Pens4EeCont) / 100
                EePens4 = Fix((EePens4 + Fiddle) * 100) / 100
            Else
                EePens4 = Pens4EeCont * PensWks
            End If
            If Pens3ErPerc = 0 Then
                'Pence fiddle - this will ensure precise pence amount
                ErPens3 = (PensPay * Pens3ErCont) / 100
                ErPens3 = Fix((ErPens3 + Fiddle) * 100) / 100
            Else
                ErPens3 = Pens3ErCont * PensWks
            End If
        End If

        Exit Sub
' Fields set before the failure keep their new values, so a partial set of results can remain
' alongside PAYErr 99.
INERR:
        PAYErr = 99
    End Sub

    ''' <summary>
    ''' Returns the band of pay between the lower and upper qualifying-earnings thresholds for the
    ''' current pay frequency. The result is 0 below the lower threshold and capped at the band
    ''' width above the upper one. For example, with weekly thresholds of 100 and 900 and PensWks 2,
    ''' pay of 500 gives 500 - 200 = 300, and pay of 2000 gives 1800 - 200 = 1600.
    ''' </summary>
    Private Function PensionablePayBetweenQEThresholds(ByVal vdblPensionablePay As Double) As Double
        Dim vdblPayBetweenThresholds As Double = 0
        Dim vstrPayFrequency As String
        Dim vdblPensionablePayBetweenThresholds As Double

        On Error GoTo PRGERR
        'Run Workplace Pension constants
        WorkplacePensions()

        'Get annual threshold into calculation frequency
        vstrPayFrequency = PayFreq

        ' For W, 2 and 4 the per-period thresholds are multiplied by PensWks. M and A use their
        ' thresholds unscaled. A frequency not listed leaves the result at 0.
        Select Case vstrPayFrequency
            Case "W"
                ' Pay exactly equal to the lower threshold passes this test, takes the Else branch
                ' and yields 0.
                If vdblPensionablePay >= (WorkplacePensionQualEarnLETWeekly * PensWks) Then
                    If vdblPensionablePay > (WorkplacePensionQualEarnUETWeekly * PensWks) Then
                        vdblPayBetweenThresholds = (WorkplacePensionQualEarnUETWeekly - WorkplacePensionQualEarnLETWeekly) * PensWks
                    Else
                        vdblPayBetweenThresholds = vdblPensionablePay - (WorkplacePensionQualEarnLETWeekly * PensWks)
                    End If
                End If
            ' "Case =" compares with "2" in the same way as a plain Case "2".
            Case = "2"
                If vdblPensionablePay >= (WorkplacePensionQualEarnLET2Weekly * PensWks) Then
                    If vdblPensionablePay > (WorkplacePensionQualEarnUET2Weekly * PensWks) Then
                        vdblPayBetweenThresholds = (WorkplacePensionQualEarnUET2Weekly - WorkplacePensionQualEarnLET2Weekly) * PensWks
                    Else
                        vdblPayBetweenThresholds = vdblPensionablePay - (WorkplacePensionQualEarnLET2Weekly * PensWks)
                    End If
                End If
            Case "4"
                If vdblPensionablePay >= (WorkplacePensionQualEarnLET4Weekly * PensWks) Then
                    If vdblPensionablePay > (WorkplacePensionQualEarnUET4Weekly * PensWks) Then
                        vdblPayBetweenThresholds = (WorkplacePensionQualEarnUET4Weekly - WorkplacePensionQualEarnLET4Weekly) * PensWks
                    Else
                        vdblPayBetweenThresholds = vdblPensionablePay - (WorkplacePensionQualEarnLET4Weekly * PensWks)
                    End If
                End If
            Case "M"
                If vdblPensionablePay >= WorkplacePensionQualEarnLETMonthly Then
                    If vdblPensionablePay > WorkplacePensionQualEarnUETMonthly Then
                        vdblPayBetweenThresholds = WorkplacePensionQualEarnUETMonthly - WorkplacePensionQualEarnLETMonthly
                    Else
                        vdblPayBetweenThresholds = vdblPensionablePay - WorkplacePensionQualEarnLETMonthly
                    End If
                End If


                ' PensWks is compared with a string and relies on Option Strict Off for the
                ' conversion. A value of 3 or 6 replaces the monthly result with the quarterly or
                ' biannual band, which is 0 when pay is below that band's lower threshold.
                If PensWks = "3" Then
                    vdblPayBetweenThresholds = 0
                    If vdblPensionablePay >= WorkplacePensionQualEarnLETQuarterly Then
                        If vdblPensionablePay > WorkplacePensionQualEarnUETQuarterly Then
                            vdblPayBetweenThresholds = WorkplacePensionQualEarnUETQuarterly - WorkplacePensionQualEarnLETQuarterly
                        Else
                            vdblPayBetweenThresholds = vdblPensionablePay - WorkplacePensionQualEarnLETQuarterly
                        End If
                    End If
                End If


                If PensWks = "6" Then
                    vdblPayBetweenThresholds = 0
                    If vdblPensionablePay >= WorkplacePensionQualEarnLETBiannually Then
                        If vdblPensionablePay > WorkplacePensionQualEarnUETBiannually Then
                            vdblPayBetweenThresholds = WorkplacePensionQualEarnUETBiannually - WorkplacePensionQualEarnLETBiannually
                        Else
                            vdblPayBetweenThresholds = vdblPensionablePay - WorkplacePensionQualEarnLETBiannually
                        End If
                    End If
                End If

            Case "A"
                If vdblPensionablePay >= WorkplacePensionQualEarnLETAnnually Then
                    If vdblPensionablePay > WorkplacePensionQualEarnUETAnnually Then
                        vdblPayBetweenThresholds = WorkplacePensionQualEarnUETAnnually - WorkplacePensionQualEarnLETAnnually
                    Else
                        vdblPayBetweenThresholds = vdblPensionablePay - WorkplacePensionQualEarnLETAnnually
                    End If
                End If
        End Select

        ' The result is copied to the return variable only at this point, so an error raised
        ' earlier makes the handler return that variable's default of 0.
        vdblPensionablePayBetweenThresholds = vdblPayBetweenThresholds
        ' PAYErr is set to 0 only on this path, which overwrites any earlier error status held in
        ' the shared field.
        PAYErr = 0
        Return vdblPensionablePayBetweenThresholds

PRGERR:
        ' The caller must check PAYErr, because the 0 returned after a failure looks the same as
        ' pay below the lower threshold.
        PAYErr = 99
        Return vdblPensionablePayBetweenThresholds
    End Function

End Class
