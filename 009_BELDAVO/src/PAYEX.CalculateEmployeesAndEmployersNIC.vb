' Splits a period's gross pay into threshold bands and turns band earnings into employee and
' employer NIC amounts and rebates. Annual thresholds are scaled to the period as threshold ×
' vlngP / vlngWM, rounded with RoundNearest or RoundUp depending on vlngP and TaxYear, and
' compared with gross pay to get each band's slice. When SecondDirectorNICode is set, the slices
' also subtract PayonOtherNICodeForDirectorYTD. The contribution and rebate functions multiply
' band earnings by rates, apply HalfRound to each band, and add the bands according to TaxYear and
' NISecondaryThresholdGreaterThanPrimaryThreshold. When NITableMethod is on, they first shift one
' band's earnings by half a rounding step using widths read from the vintNIBandW or vintNIBandM
' arrays.
Partial Public Class PAYEX

    ''' <summary>
    ''' Returns the part of vdblGP between the period ST and the period UEL. Without the director
    ''' flag, suppose the scaled ST is 150, the scaled UEL is 800 and GP is 1000: GP less ST is 850,
    ''' GP less UEL is 200, so the result is 650. vdblTotalGPonBothNICodes is not read.
    ''' </summary>
    Private Function CalculateEarningsBetweenSTandUEL(vdblGP As Double, vdblUEL As Double, vlngP As Integer, vlngWM As Integer, vdblST As Double, Optional vdblEarningsUptoLEL As Double = 0#, Optional vdblEarningsLELtoET As Double = 0#, Optional vdblEarningsETtoST As Double = 0#, Optional vdblEarningsSTToUEL As Double = 0#, Optional vdblTotalGPonBothNICodes As Double = 0# _
                                           ) As Double
        Dim dblGPLessST As Double
        Dim dblGPLessUEL As Double
        Dim dblPayBetweenSTandUEL As Double
        'Get GP of pay up to UEL (in week/month)

        dblGPLessST = vdblGP - RoundNearest(vdblST * vlngP / vlngWM)
        ' Clamped so pay below the threshold gives zero rather than a negative excess.
        If dblGPLessST < 0 Then
            dblGPLessST = 0
        End If
        dblGPLessUEL = vdblGP - RoundUp(vdblUEL * vlngP / vlngWM)
        If dblGPLessUEL < 0 Then
            dblGPLessUEL = 0
        End If
        ' Both differences are recomputed here, so only the rounding chosen in this block matters.
        ' For vlngP = 1, ST always uses RoundNearest, while UEL uses RoundUp in the current tax
        ' year and RoundNearest otherwise. For other periods both use RoundUp.
        If vlngP = 1 Then
            dblGPLessST = vdblGP - RoundNearest(vdblST * vlngP / vlngWM)
            If TaxYear = mlng_CURRENT_TAX_YEAR Then
                dblGPLessUEL = vdblGP - RoundUp(vdblUEL * vlngP / vlngWM)
            Else
                dblGPLessUEL = vdblGP - RoundNearest(vdblUEL * vlngP / vlngWM)
            End If
        Else
            dblGPLessST = vdblGP - RoundUp(vdblST * vlngP / vlngWM)
            dblGPLessUEL = vdblGP - RoundUp(vdblUEL * vlngP / vlngWM)
        End If
        ' The recomputed values can be negative again, so the zero clamp is repeated.
        If dblGPLessST < 0 Then
            dblGPLessST = 0
        End If
        If dblGPLessUEL < 0 Then
            dblGPLessUEL = 0
        End If
        ' Director on a second NI code: pay already counted on the other code
        ' (PayonOtherNICodeForDirectorYTD) shifts where this code's pay falls in the bands.
        If SecondDirectorNICode Then
            If PayonOtherNICodeForDirectorYTD > RoundUp(vdblUEL * vlngP / vlngWM) Then
                dblPayBetweenSTandUEL = 0 - RoundUp(vdblUEL * vlngP / vlngWM) - vdblEarningsUptoLEL - vdblEarningsLELtoET - vdblEarningsETtoST - vdblEarningsSTToUEL
                ' Capped at the ordinary ST-to-UEL slice (GP less ST minus GP less UEL), so this
                ' branch never exceeds what the non-director path would give.
                If dblPayBetweenSTandUEL > dblGPLessST - dblGPLessUEL Then
                    dblPayBetweenSTandUEL = dblGPLessST - dblGPLessUEL
                End If
                ' With more than two NI codes, nothing is put in this band when other-code pay has
                ' passed the UEL.
                If DirectorWithMoreThan2NICodes Then dblPayBetweenSTandUEL = 0#
            Else
                dblPayBetweenSTandUEL = RoundUp(vdblUEL * vlngP / vlngWM) - PayonOtherNICodeForDirectorYTD
                ' The assignment above is always replaced by one of these four branches, which
                ' pick the lower-band earnings to subtract from their signs. Example for this
                ' first case, where no lower band is positive: GP 1000, other-code pay 300, vdblST
                ' 100 (used unscaled here), GP less UEL 200 gives 1000 − 300 − 100 − 200 = 400.
                If vdblEarningsUptoLEL <= 0 And vdblEarningsLELtoET <= 0 And vdblEarningsETtoST <= 0 Then
                    dblPayBetweenSTandUEL = vdblGP - PayonOtherNICodeForDirectorYTD - (vdblST + vdblEarningsUptoLEL + vdblEarningsLELtoET + vdblEarningsETtoST) - dblGPLessUEL
                ElseIf vdblEarningsUptoLEL <= 0 And vdblEarningsLELtoET > 0 Then
                    dblPayBetweenSTandUEL = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsLELtoET - vdblEarningsETtoST - dblGPLessUEL
                ElseIf vdblEarningsUptoLEL <= 0 And vdblEarningsLELtoET <= 0 Then
                    dblPayBetweenSTandUEL = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsETtoST - dblGPLessUEL
                Else
                    dblPayBetweenSTandUEL = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsUptoLEL - vdblEarningsLELtoET - vdblEarningsETtoST - dblGPLessUEL
                End If
            End If
        Else
            dblPayBetweenSTandUEL = dblGPLessST - dblGPLessUEL
        End If
        ' A final clamp means the function never returns a negative amount, whichever branch ran.
        If dblPayBetweenSTandUEL < 0 Then
            dblPayBetweenSTandUEL = 0
        End If
        CalculateEarningsBetweenSTandUEL = dblPayBetweenSTandUEL

    End Function

    ''' <summary>
    ''' Returns the part of vdblGP above the period UEL. The period UAP matters only in one director
    ''' branch, through GP less UAP, and vdblET and vdblTotalGPonBothNICodes are not read.
    ''' </summary>
    Private Function CalculateEarningsAboveUEL(vdblGP As Double, vdblUEL As Double, vlngP As Integer, vlngWM As Integer, vdblET As Double, vdblUAP As Double, Optional vdblEarningsUptoLEL As Double = 0#, Optional vdblEarningsLELtoET As Double = 0#, Optional vdblEarningsETtoUAP As Double = 0#, Optional vdblEarningsUAPToUEL As Double = 0#, Optional vdblTotalGPonBothNICodes As Double = 0# _
                                                ) As Double
        Dim dblAboveUEL As Double
        Dim dblGPLessUAP As Double
        Dim dblGPLessUEL As Double
        'Get GP of pay above UEL (in week/month)

        dblGPLessUAP = vdblGP - RoundUp(vdblUAP * vlngP / vlngWM)
        If dblGPLessUAP < 0 Then
            dblGPLessUAP = 0
        End If
        dblGPLessUEL = vdblGP - RoundUp(vdblUEL * vlngP / vlngWM)
        If dblGPLessUEL < 0 Then
            dblGPLessUEL = 0
        End If
        ' Overwrites the first pair of differences. For vlngP = 1, the current tax year uses
        ' RoundUp for both thresholds and other years use RoundNearest. Every other period uses
        ' RoundUp.
        If vlngP = 1 Then
            If TaxYear = mlng_CURRENT_TAX_YEAR Then
                dblGPLessUAP = vdblGP - RoundUp(vdblUAP * vlngP / vlngWM)
                dblGPLessUEL = vdblGP - RoundUp(vdblUEL * vlngP / vlngWM)
            Else
                dblGPLessUAP = vdblGP - RoundNearest(vdblUAP * vlngP / vlngWM)
                dblGPLessUEL = vdblGP - RoundNearest(vdblUEL * vlngP / vlngWM)
            End If
        Else
            dblGPLessUAP = vdblGP - RoundUp(vdblUAP * vlngP / vlngWM)
            dblGPLessUEL = vdblGP - RoundUp(vdblUEL * vlngP / vlngWM)
        End If
        If dblGPLessUAP < 0 Then
            dblGPLessUAP = 0
        End If
        If dblGPLessUEL < 0 Then
            dblGPLessUEL = 0
        End If
        If SecondDirectorNICode Then
            ' Uses >= where the ST-to-UEL function uses >, so other-code pay exactly at the period
            ' UEL puts all of this code's remaining pay above the UEL. Example: GP 500, other-code
            ' pay 800, UEL 800 gives 500 − 800, which the clamp turns into 0.
            If PayonOtherNICodeForDirectorYTD >= RoundUp(vdblUEL * vlngP / vlngWM) Then
                dblAboveUEL = vdblGP - PayonOtherNICodeForDirectorYTD
            Else
                dblAboveUEL = RoundUp(vdblUEL * vlngP / vlngWM) - PayonOtherNICodeForDirectorYTD - vdblEarningsUAPToUEL
                ' The value assigned just above is always replaced, since this chain ends in Else.
                ' Here no band is positive, so the result is GP less other-code pay less the GP
                ' above UAP.
                If vdblEarningsUptoLEL <= 0 And vdblEarningsLELtoET <= 0 And vdblEarningsETtoUAP <= 0 And vdblEarningsUAPToUEL <= 0 Then
                    dblAboveUEL = vdblGP - PayonOtherNICodeForDirectorYTD - dblGPLessUAP
                ElseIf vdblEarningsUptoLEL >= 0 And vdblEarningsLELtoET >= 0 And vdblEarningsETtoUAP >= 0 And vdblEarningsUAPToUEL >= 0 Then
                    dblAboveUEL = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsUptoLEL - vdblEarningsLELtoET - vdblEarningsETtoUAP - vdblEarningsUAPToUEL
                ElseIf vdblEarningsUptoLEL < 0 And vdblEarningsLELtoET >= 0 And vdblEarningsETtoUAP >= 0 And vdblEarningsUAPToUEL >= 0 Then
                    dblAboveUEL = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsLELtoET - vdblEarningsETtoUAP - vdblEarningsUAPToUEL
                ElseIf vdblEarningsUptoLEL < 0 And vdblEarningsLELtoET < 0 And vdblEarningsETtoUAP >= 0 And vdblEarningsUAPToUEL >= 0 Then
                    dblAboveUEL = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsETtoUAP - vdblEarningsUAPToUEL
                Else
                    dblAboveUEL = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsUAPToUEL
                End If
            End If
        Else
            ' Non-director path: GP less the period UEL, with the same rounding rules as above. GP
            ' 1000 and a scaled UEL of 800 give 200.
            If vlngP = 1 Then
                If TaxYear = mlng_CURRENT_TAX_YEAR Then
                    dblAboveUEL = vdblGP - RoundUp(vdblUEL * vlngP / vlngWM)
                Else
                    dblAboveUEL = vdblGP - RoundNearest(vdblUEL * vlngP / vlngWM)
                End If

            Else
                dblAboveUEL = vdblGP - RoundUp(RoundUp(vdblUEL * vlngP / vlngWM))
            End If
        End If
        ' Pay at or below the UEL yields zero.
        If dblAboveUEL < 0 Then
            dblAboveUEL = 0
        End If
        CalculateEarningsAboveUEL = dblAboveUEL

    End Function

    ''' <summary>
    ''' Employee NIC over bands 2 to 5. When NITableMethod is on, the band array matching PayFreq
    ''' must be passed with entries 1, 2, 3 and 7, because they are indexed without a Nothing check.
    ''' </summary>
    Private Function CalculateEmployeesNIC(vdblBand2Earnings As Double, vdblBand2Rate As Double, vdblBand3Earnings As Double, vdblBand3Rate As Double, vdblBand4Earnings As Double, vdblBand4Rate As Double, Optional vdblBand5Earnings As Double = 0#, Optional vdblBand5Rate As Double = 0#, Optional vintNIBandW As Integer() = Nothing, Optional vintNIBandM As Integer() = Nothing _
                                      ) As Double
        Dim dblEmployeesNIC As Double
        Dim dblRoundInBand As Double = 0

        Dim dblBand2EmployeesNIC As Double
        Dim dblBand3EmployeesNIC As Double
        Dim dblBand4EmployeesNIC As Double
        Dim dblBand5EmployeesNIC As Double

        Dim dblRangeToRoundTo As Double = 0

        Dim dblBand2Range As Double = 0
        Dim dblBand3Range As Double = 0
        Dim dblBand4RangeAvail As Double = 0

        ' Weekly, two-weekly and four-weekly pay use the weekly array with a step of 1 and an
        ' offset of 0.5, and monthly pay uses step 4 and offset 2. Any other PayFreq leaves the
        ' offset at 0, so earnings pass through unchanged.
        If NITableMethod Then
            If PayFreq = "W" Or PayFreq = "2" Or PayFreq = "4" Then
                dblRoundInBand = 1
                dblRangeToRoundTo = 0.5
                ' The band widths are differences of array entries. The band-4 width spans entry 7
                ' minus entry 3, not the next entry.
                dblBand2Range = vintNIBandW(2) - vintNIBandW(1)
                dblBand3Range = vintNIBandW(3) - vintNIBandW(2)
                dblBand4RangeAvail = vintNIBandW(7) - vintNIBandW(3)
            ElseIf PayFreq = "M" Then
                dblRoundInBand = 4
                dblRangeToRoundTo = 2
                dblBand2Range = vintNIBandM(2) - vintNIBandM(1)
                dblBand3Range = vintNIBandM(3) - vintNIBandM(2)
                dblBand4RangeAvail = vintNIBandM(7) - vintNIBandM(3)
            End If

            ' Only the highest band holding earnings is adjusted. When band 5 has earnings, no
            ' band is changed.
            If vdblBand5Earnings > 0 Then
                vdblBand5Earnings = vdblBand5Earnings
            ElseIf vdblBand4Earnings > 0 Then
                ' Earnings that exactly fill the band are left as they are.
                If vdblBand4Earnings = dblBand4RangeAvail Then
                Else
                    If dblBand4RangeAvail > vdblBand4Earnings Then
                        ' Close to the band top, the offset becomes half the gap so the adjusted
                        ' value stays inside the band. Weekly example: width 100 and earnings 99.6
                        ' leave a gap of 0.4, so the offset is 0.2 and earnings become 99.8.
                        ' Earnings of 90 become 90.5, and earnings of 105, above the width, become
                        ' 105.5.
                        If dblBand4RangeAvail - vdblBand4Earnings < dblRoundInBand Then
                            dblRangeToRoundTo = (dblBand4RangeAvail - vdblBand4Earnings) / 2
                        End If
                    End If
                    vdblBand4Earnings = vdblBand4Earnings + dblRangeToRoundTo
                End If
            ElseIf vdblBand3Earnings > 0 Then
                If vdblBand3Earnings = dblBand3Range Then
                Else
                    If dblBand3Range > vdblBand3Earnings Then
                        If dblBand3Range - vdblBand3Earnings < dblRoundInBand Then
                            dblRangeToRoundTo = (dblBand3Range - vdblBand3Earnings) / 2
                        End If
                    End If
                    vdblBand3Earnings = vdblBand3Earnings + dblRangeToRoundTo
                End If
            ElseIf vdblBand2Earnings > 0 Then
                If vdblBand2Earnings = dblBand2Range Then
                Else
                    If dblBand2Range > vdblBand2Earnings Then
                        If dblBand2Range - vdblBand2Earnings < dblRoundInBand Then
                            dblRangeToRoundTo = (dblBand2Range - vdblBand2Earnings) / 2
                        End If
                    End If
                    vdblBand2Earnings = vdblBand2Earnings + dblRangeToRoundTo
                End If
            End If
        End If

        ' Each band is multiplied and rounded with HalfRound separately before summing, so the
        ' total can differ from rounding the combined amount.
        If vdblBand2Earnings > 0 Then
            dblBand2EmployeesNIC = vdblBand2Earnings * vdblBand2Rate
            dblBand2EmployeesNIC = HalfRound(dblBand2EmployeesNIC)
        Else
            dblBand2EmployeesNIC = 0
        End If

        If vdblBand3Earnings > 0 Then
            dblBand3EmployeesNIC = vdblBand3Earnings * vdblBand3Rate
            dblBand3EmployeesNIC = HalfRound(dblBand3EmployeesNIC)
        Else
            dblBand3EmployeesNIC = 0
        End If

        If vdblBand4Earnings > 0 Then
            dblBand4EmployeesNIC = vdblBand4Earnings * vdblBand4Rate
            dblBand4EmployeesNIC = HalfRound(dblBand4EmployeesNIC)
        Else
            dblBand4EmployeesNIC = 0
        End If

        If vdblBand5Earnings > 0 Then
            dblBand5EmployeesNIC = vdblBand5Earnings * vdblBand5Rate
            dblBand5EmployeesNIC = HalfRound(dblBand5EmployeesNIC)
        Else
            dblBand5EmployeesNIC = 0
        End If

        ' From mlng_EARLIEST_TAX_YEAR on, band 2 counts for employees only when the secondary
        ' threshold flag is true, the opposite of CalculateEmployersNIC. Earlier years ignore band
        ' 5.
        If TaxYear >= mlng_EARLIEST_TAX_YEAR Then
            If NISecondaryThresholdGreaterThanPrimaryThreshold Then
                dblEmployeesNIC = dblBand2EmployeesNIC + dblBand3EmployeesNIC + dblBand4EmployeesNIC + dblBand5EmployeesNIC
            Else
                dblEmployeesNIC = dblBand3EmployeesNIC + dblBand4EmployeesNIC + dblBand5EmployeesNIC
            End If
        Else
            dblEmployeesNIC = dblBand2EmployeesNIC + dblBand3EmployeesNIC + dblBand4EmployeesNIC
        End If
        CalculateEmployeesNIC = dblEmployeesNIC

    End Function

    ''' <summary>
    ''' Employee NIC over three bands: PT to ST, ST to UEL, and above UEL. Both band arrays are
    ''' required parameters but are indexed only when NITableMethod is on.
    ''' </summary>
    Private Function CalculateEmployeesNIC2016Onwards(vdbEarningsBetweenPTandST As Double, vdbEarningsBetweenPTandSTEeRate As Double, vdbEarningsBetweenSTandUEL As Double, vdbEarningsBetweenSTandUELEeRate As Double, vdbEarningsAboveUEL As Double, vdbEarningsAboveUELEeRate As Double, vintNIBandW As Integer(), vintNIBandM As Integer()) As Double
        Dim dblRoundInBand As Double = 0

        Dim dblEarningsBetweenPTandSTEmployeesNIC As Double
        Dim dblEarningsBetweenSTandUELEmployeesNIC As Double
        Dim dblEarningsAboveUELEmployeesNIC As Double

        Dim dblRangeToRoundTo As Double = 0

        Dim dblBand2Range As Double = 0
        Dim dblBand4RangeAvail As Double = 0

        ' The same step and offset rules as CalculateEmployeesNIC apply, but the ST-to-UEL width
        ' is entry 7 minus entry 2.
        If NITableMethod Then
            If PayFreq = "W" Or PayFreq = "2" Or PayFreq = "4" Then
                dblRoundInBand = 1
                dblRangeToRoundTo = 0.5
                dblBand2Range = vintNIBandW(2) - vintNIBandW(1)
                dblBand4RangeAvail = vintNIBandW(7) - vintNIBandW(2)
            ElseIf PayFreq = "M" Then
                dblRoundInBand = 4
                dblRangeToRoundTo = 2
                dblBand2Range = vintNIBandM(2) - vintNIBandM(1)
                dblBand4RangeAvail = vintNIBandM(7) - vintNIBandM(2)
            End If

            ' Earnings above the UEL suppress any adjustment. Otherwise the ST-to-UEL band is
            ' tried first, then PT to ST.
            If vdbEarningsAboveUEL > 0 Then
                vdbEarningsAboveUEL = vdbEarningsAboveUEL
            ElseIf vdbEarningsBetweenSTandUEL > 0 Then
                If vdbEarningsBetweenSTandUEL = dblBand4RangeAvail Then
                Else
                    If dblBand4RangeAvail > vdbEarningsBetweenSTandUEL Then
                        ' Monthly example: a width of 400 with earnings of 397 leaves a gap of 3,
                        ' which is below the step of 4, so the offset is 1.5 and earnings become
                        ' 398.5.
                        If dblBand4RangeAvail - vdbEarningsBetweenSTandUEL < dblRoundInBand Then
                            dblRangeToRoundTo = (dblBand4RangeAvail - vdbEarningsBetweenSTandUEL) / 2
                        End If
                    End If
                    vdbEarningsBetweenSTandUEL = vdbEarningsBetweenSTandUEL + dblRangeToRoundTo
                End If
            ElseIf vdbEarningsBetweenPTandST > 0 Then
                If vdbEarningsBetweenPTandST = dblBand2Range Then
                Else
                    If dblBand2Range > vdbEarningsBetweenPTandST Then
                        If dblBand2Range - vdbEarningsBetweenPTandST < dblRoundInBand Then
                            dblRangeToRoundTo = (dblBand2Range - vdbEarningsBetweenPTandST) / 2
                        End If
                    End If
                    vdbEarningsBetweenPTandST = vdbEarningsBetweenPTandST + dblRangeToRoundTo
                End If
            End If
        End If

        ' Bands are rounded one at a time with HalfRound, as in the older function.
        If vdbEarningsBetweenPTandST > 0 Then
            dblEarningsBetweenPTandSTEmployeesNIC = vdbEarningsBetweenPTandST * vdbEarningsBetweenPTandSTEeRate
            dblEarningsBetweenPTandSTEmployeesNIC = HalfRound(dblEarningsBetweenPTandSTEmployeesNIC)
        Else
            dblEarningsBetweenPTandSTEmployeesNIC = 0
        End If

        If vdbEarningsBetweenSTandUEL > 0 Then
            dblEarningsBetweenSTandUELEmployeesNIC = vdbEarningsBetweenSTandUEL * vdbEarningsBetweenSTandUELEeRate
            dblEarningsBetweenSTandUELEmployeesNIC = HalfRound(dblEarningsBetweenSTandUELEmployeesNIC)
        Else
            dblEarningsBetweenSTandUELEmployeesNIC = 0
        End If

        If vdbEarningsAboveUEL > 0 Then
            dblEarningsAboveUELEmployeesNIC = vdbEarningsAboveUEL * vdbEarningsAboveUELEeRate
            dblEarningsAboveUELEmployeesNIC = HalfRound(dblEarningsAboveUELEmployeesNIC)
        Else
            dblEarningsAboveUELEmployeesNIC = 0
        End If

        ' All three bands are always added, with no tax-year or threshold-flag switch.
        CalculateEmployeesNIC2016Onwards = dblEarningsBetweenPTandSTEmployeesNIC + dblEarningsBetweenSTandUELEmployeesNIC + dblEarningsAboveUELEmployeesNIC


    End Function

    ''' <summary>
    ''' Employer NIC with the same band-width lookup and table-method offset as
    ''' CalculateEmployeesNIC. Only the choice of bands to sum differs.
    ''' </summary>
    Private Function CalculateEmployersNIC(vdblBand2Earnings As Double, vdblBand2Rate As Double, vdblBand3Earnings As Double, vdblBand3Rate As Double, vdblBand4Earnings As Double, vdblBand4Rate As Double, Optional vdblBand5Earnings As Double = 0#, Optional vdblBand5Rate As Double = 0#, Optional vintNIBandW As Integer() = Nothing, Optional vintNIBandM As Integer() = Nothing _
                                           ) As Double

        Dim dblEmployersNIC As Double

        Dim dblBand2EmployersNIC As Double
        Dim dblBand3EmployersNIC As Double
        Dim dblBand4EmployersNIC As Double
        Dim dblBand5EmployersNIC As Double

        Dim dblBand2Range As Double = 0
        Dim dblBand3Range As Double = 0
        Dim dblBand4RangeAvail As Double = 0

        Dim dblRoundInBand As Double = 0
        Dim dblRangeToRoundTo As Double = 0

        If NITableMethod Then
            If PayFreq = "W" Or PayFreq = "2" Or PayFreq = "4" Then
                dblRoundInBand = 1
                dblRangeToRoundTo = 0.5

                dblBand2Range = vintNIBandW(2) - vintNIBandW(1)
                dblBand3Range = vintNIBandW(3) - vintNIBandW(2)
                dblBand4RangeAvail = vintNIBandW(7) - vintNIBandW(3)
            ElseIf PayFreq = "M" Then
                dblRoundInBand = 4
                dblRangeToRoundTo = 2
                dblBand2Range = vintNIBandM(2) - vintNIBandM(1)
                dblBand3Range = vintNIBandM(3) - vintNIBandM(2)
                dblBand4RangeAvail = vintNIBandM(7) - vintNIBandM(3)
            End If

            ' As on the employee side, only the highest band holding earnings is shifted, and band
            ' 5 earnings block any shift.
            If vdblBand5Earnings > 0 Then
                vdblBand5Earnings = vdblBand5Earnings
            ElseIf vdblBand4Earnings > 0 Then
                If vdblBand4Earnings = dblBand4RangeAvail Then
                Else
                    If dblBand4RangeAvail > vdblBand4Earnings Then
                        If dblBand4RangeAvail - vdblBand4Earnings < dblRoundInBand Then
                            dblRangeToRoundTo = (dblBand4RangeAvail - vdblBand4Earnings) / 2
                        End If
                    End If
                    vdblBand4Earnings = vdblBand4Earnings + dblRangeToRoundTo
                End If

            ElseIf vdblBand3Earnings > 0 Then
                If vdblBand3Earnings = dblBand3Range Then
                Else
                    If dblBand3Range > vdblBand3Earnings Then
                        If dblBand3Range - vdblBand3Earnings < dblRoundInBand Then
                            dblRangeToRoundTo = (dblBand3Range - vdblBand3Earnings) / 2
                        End If
                    End If
                    ' Without the near-top case, weekly band-3 earnings of 60 become 60.5.
                    vdblBand3Earnings = vdblBand3Earnings + dblRangeToRoundTo
                End If

            ElseIf vdblBand2Earnings > 0 Then
                If vdblBand2Earnings = dblBand2Range Then
                Else
                    If dblBand2Range > vdblBand2Earnings Then
                        If dblBand2Range - vdblBand2Earnings < dblRoundInBand Then
                            dblRangeToRoundTo = (dblBand2Range - vdblBand2Earnings) / 2
                        End If
                    End If
                    vdblBand2Earnings = vdblBand2Earnings + dblRangeToRoundTo
                End If

            End If

        End If

        ' Each band is rounded with HalfRound on its own before the total is formed.
        If vdblBand2Earnings > 0 Then
            dblBand2EmployersNIC = vdblBand2Earnings * vdblBand2Rate
            dblBand2EmployersNIC = HalfRound(dblBand2EmployersNIC)
        Else
            dblBand2EmployersNIC = 0
        End If

        If vdblBand3Earnings > 0 Then
            dblBand3EmployersNIC = vdblBand3Earnings * vdblBand3Rate
            dblBand3EmployersNIC = HalfRound(dblBand3EmployersNIC)
        Else
            dblBand3EmployersNIC = 0
        End If

        If vdblBand4Earnings > 0 Then
            dblBand4EmployersNIC = vdblBand4Earnings * vdblBand4Rate
            dblBand4EmployersNIC = HalfRound(dblBand4EmployersNIC)
        Else
            dblBand4EmployersNIC = 0
        End If

        If vdblBand5Earnings > 0 Then
            dblBand5EmployersNIC = vdblBand5Earnings * vdblBand5Rate
            dblBand5EmployersNIC = HalfRound(dblBand5EmployersNIC)
        Else
            dblBand5EmployersNIC = 0
        End If

        ' From mlng_EARLIEST_TAX_YEAR on, band 2 is dropped for employers when the flag is true
        ' and kept when false. Together with the employee function, band 2 is counted on exactly
        ' one side. Earlier years ignore band 5.
        If TaxYear >= mlng_EARLIEST_TAX_YEAR Then
            If NISecondaryThresholdGreaterThanPrimaryThreshold Then
                dblEmployersNIC = dblBand3EmployersNIC + dblBand4EmployersNIC + dblBand5EmployersNIC
            Else
                dblEmployersNIC = dblBand2EmployersNIC + dblBand3EmployersNIC + dblBand4EmployersNIC + dblBand5EmployersNIC
            End If
        Else
            dblEmployersNIC = dblBand2EmployersNIC + dblBand3EmployersNIC + dblBand4EmployersNIC
        End If
        CalculateEmployersNIC = dblEmployersNIC

    End Function

    ''' <summary>
    ''' Employer NIC over two bands, ST to UEL and above UEL, each with its own rate.
    ''' </summary>
    Private Function CalculateEmployersNIC2016Onwards(vdbEarningsBetweenSTandUEL As Double, vdbEarningsBetweenSTandUELErRate As Double, vdbEarningsAboveUEL As Double, vdbEarningsAboveUELErRate As Double, vintNIBandW As Integer(), vintNIBandM As Integer()) As Double

        Dim dblEarningsBetweenSTandUELEmployersNIC As Double
        Dim dblEarningsAboveUELEmployersNIC As Double

        Dim dblBand2Range As Double = 0
        Dim dblBand4RangeAvail As Double = 0

        Dim dblRoundInBand As Double = 0
        Dim dblRangeToRoundTo As Double = 0

        If NITableMethod Then
            If PayFreq = "W" Or PayFreq = "2" Or PayFreq = "4" Then
                dblRoundInBand = 1
                dblRangeToRoundTo = 0.5

                dblBand2Range = vintNIBandW(2) - vintNIBandW(1)
                dblBand4RangeAvail = vintNIBandW(7) - vintNIBandW(2)
            ElseIf PayFreq = "M" Then
                dblRoundInBand = 4
                dblRangeToRoundTo = 2
                dblBand2Range = vintNIBandM(2) - vintNIBandM(1)
                dblBand4RangeAvail = vintNIBandM(7) - vintNIBandM(2)
            End If

            ' Earnings above the UEL suppress the shift. Otherwise only ST-to-UEL earnings get the
            ' offset, using the width entry 7 minus entry 2.
            If vdbEarningsAboveUEL > 0 Then
                vdbEarningsAboveUEL = vdbEarningsAboveUEL
            ElseIf vdbEarningsBetweenSTandUEL > 0 Then
                If vdbEarningsBetweenSTandUEL = dblBand4RangeAvail Then
                Else
                    If dblBand4RangeAvail > vdbEarningsBetweenSTandUEL Then
                        If dblBand4RangeAvail - vdbEarningsBetweenSTandUEL < dblRoundInBand Then
                            dblRangeToRoundTo = (dblBand4RangeAvail - vdbEarningsBetweenSTandUEL) / 2
                        End If
                    End If
                    vdbEarningsBetweenSTandUEL = vdbEarningsBetweenSTandUEL + dblRangeToRoundTo
                End If
            End If

        End If

        If vdbEarningsBetweenSTandUEL > 0 Then
            dblEarningsBetweenSTandUELEmployersNIC = vdbEarningsBetweenSTandUEL * vdbEarningsBetweenSTandUELErRate
            dblEarningsBetweenSTandUELEmployersNIC = HalfRound(dblEarningsBetweenSTandUELEmployersNIC)
        Else
            dblEarningsBetweenSTandUELEmployersNIC = 0
        End If

        If vdbEarningsAboveUEL > 0 Then
            dblEarningsAboveUELEmployersNIC = vdbEarningsAboveUEL * vdbEarningsAboveUELErRate
            dblEarningsAboveUELEmployersNIC = HalfRound(dblEarningsAboveUELEmployersNIC)
        Else
            dblEarningsAboveUELEmployersNIC = 0
        End If

        ' The result is the sum of the two separately rounded bands.
        CalculateEmployersNIC2016Onwards = dblEarningsBetweenSTandUELEmployersNIC + dblEarningsAboveUELEmployersNIC

    End Function

    ''' <summary>
    ''' Employee rebate at a single rate on the band1-to-band2 earnings, plus the band2-to-band3
    ''' earnings in later tax years.
    ''' </summary>
    Private Function CalculateEmployeesNICRebate(vdblEarningsBetweenBand1AndBand2Thresholds As Double, vdblNIEERebateRate As Double, Optional vdblEarningsBetweenBand2AndBand3Thresholds As Double = 0#, Optional vintNIBandW As Integer() = Nothing, Optional vintNIBandM As Integer() = Nothing _
                                              ) As Double
        Dim dblEmployeesNICRebate As Double

        Dim dblBand2EmployeesNICRebate As Double
        Dim dblBand3EmployeesNICRebate As Double

        Dim dblBand1And2Range As Double = 0

        Dim dblRoundInBand As Double = 0
        Dim dblRangeToRoundTo As Double = 0

        If NITableMethod Then
            If PayFreq = "W" Or PayFreq = "2" Or PayFreq = "4" Then
                dblRoundInBand = 1
                dblRangeToRoundTo = 0.5

                dblBand1And2Range = vintNIBandW(1) - vintNIBandW(0)

            ElseIf PayFreq = "M" Then
                dblRoundInBand = 4
                dblRangeToRoundTo = 2

                dblBand1And2Range = vintNIBandM(1) - vintNIBandM(0)
            End If
            ' Unlike the contribution functions, there is no check that the width exceeds the
            ' earnings here. Width 100 with earnings of 110 gives a gap of −10, which is below the
            ' step, so the offset is −5 and earnings become 105.
            If vdblEarningsBetweenBand1AndBand2Thresholds > 0 Then
                If vdblEarningsBetweenBand1AndBand2Thresholds = dblBand1And2Range Then
                    vdblEarningsBetweenBand1AndBand2Thresholds = vdblEarningsBetweenBand1AndBand2Thresholds
                Else
                    If dblBand1And2Range - vdblEarningsBetweenBand1AndBand2Thresholds < dblRoundInBand Then
                        dblRangeToRoundTo = (dblBand1And2Range - vdblEarningsBetweenBand1AndBand2Thresholds) / 2
                    End If
                    vdblEarningsBetweenBand1AndBand2Thresholds = vdblEarningsBetweenBand1AndBand2Thresholds + dblRangeToRoundTo
                End If
            End If
        End If

        ' Band 3 is rounded first. When the flag is false it is added to the unrounded band-2
        ' amount and rounded again. When the flag is true, only band 2 is returned.
        If TaxYear >= mlng_EARLIEST_TAX_YEAR Then
            dblBand2EmployeesNICRebate = vdblEarningsBetweenBand1AndBand2Thresholds * vdblNIEERebateRate
            dblBand3EmployeesNICRebate = vdblEarningsBetweenBand2AndBand3Thresholds * vdblNIEERebateRate
            dblBand3EmployeesNICRebate = HalfRound(dblBand3EmployeesNICRebate)
            If NISecondaryThresholdGreaterThanPrimaryThreshold = False Then
                dblBand2EmployeesNICRebate = HalfRound(dblBand2EmployeesNICRebate + dblBand3EmployeesNICRebate)
            Else
                dblBand2EmployeesNICRebate = HalfRound(dblBand2EmployeesNICRebate)
            End If
            dblEmployeesNICRebate = dblBand2EmployeesNICRebate
        Else
            ' Tax years before mlng_EARLIEST_TAX_YEAR use only the band1-to-band2 earnings.
            dblBand2EmployeesNICRebate = vdblEarningsBetweenBand1AndBand2Thresholds * vdblNIEERebateRate
            dblBand2EmployeesNICRebate = HalfRound(dblBand2EmployeesNICRebate)

            dblEmployeesNICRebate = dblBand2EmployeesNICRebate
        End If
        CalculateEmployeesNICRebate = dblEmployeesNICRebate

    End Function

    ''' <summary>
    ''' Employer rebate at one rate over up to three bands. Which bands count depends on the
    ''' threshold flag, on TaxYear against 2015, and on vstrNICode.
    ''' </summary>
    Private Function CalculateEmployersNICRebate(vdblEarningsBetweenBand1AndBand2Thresholds As Double, vdblEmployersRebateRate As Double, vdblEarningsBetweenBand2AndBand3Thresholds As Double, vdblEarningsBetweenBand3AndBand4Thresholds As Double, vstrNICode As String, Optional vintNIBandW As Integer() = Nothing, Optional vintNIBandM As Integer() = Nothing _
                                            ) As Double
        Dim dblEmployersNICRebate As Double

        Dim dblBand2EmployersNICRebate As Double = 0
        Dim dblBand3EmployersNICRebate As Double = 0
        Dim dblBand4EmployersNICRebate As Double = 0

        Dim dblBand1And2Range As Double = 0
        Dim dblBand2And3Range As Double = 0
        Dim dblBand3And4Range As Double = 0

        Dim dblRoundInBand As Double = 0
        Dim dblRangeToRoundTo As Double = 0

        If NITableMethod Then
            If PayFreq = "W" Or PayFreq = "2" Or PayFreq = "4" Then
                dblRoundInBand = 1
                dblRangeToRoundTo = 0.5
                dblBand1And2Range = vintNIBandW(1) - vintNIBandW(0)
                dblBand2And3Range = vintNIBandW(2) - vintNIBandW(1)
                dblBand3And4Range = vintNIBandW(3) - vintNIBandW(2)
            ElseIf PayFreq = "M" Then
                dblRoundInBand = 4
                dblRangeToRoundTo = 2
                dblBand1And2Range = vintNIBandM(1) - vintNIBandM(0)
                dblBand2And3Range = vintNIBandM(2) - vintNIBandM(1)
                dblBand3And4Range = vintNIBandM(3) - vintNIBandM(2)
            End If
            ' Only the highest of the three bands holding earnings is shifted. As in the employee
            ' rebate, earnings above the width get a negative offset.
            If vdblEarningsBetweenBand3AndBand4Thresholds > 0 Then
                If vdblEarningsBetweenBand3AndBand4Thresholds = dblBand3And4Range Then
                Else
                    If dblBand3And4Range - vdblEarningsBetweenBand3AndBand4Thresholds < dblRoundInBand Then
                        dblRangeToRoundTo = (dblBand3And4Range - vdblEarningsBetweenBand3AndBand4Thresholds) / 2
                    End If
                    vdblEarningsBetweenBand3AndBand4Thresholds = vdblEarningsBetweenBand3AndBand4Thresholds + dblRangeToRoundTo
                End If

            ElseIf vdblEarningsBetweenBand2AndBand3Thresholds > 0 Then
                If vdblEarningsBetweenBand2AndBand3Thresholds = dblBand2And3Range Then
                Else
                    If dblBand2And3Range - vdblEarningsBetweenBand2AndBand3Thresholds < dblRoundInBand Then
                        dblRangeToRoundTo = (dblBand2And3Range - vdblEarningsBetweenBand2AndBand3Thresholds) / 2
                    End If
                    vdblEarningsBetweenBand2AndBand3Thresholds = vdblEarningsBetweenBand2AndBand3Thresholds + dblRangeToRoundTo
                End If
            ElseIf vdblEarningsBetweenBand1AndBand2Thresholds > 0 Then
                If vdblEarningsBetweenBand1AndBand2Thresholds = dblBand1And2Range Then
                Else
                    If dblBand1And2Range - vdblEarningsBetweenBand1AndBand2Thresholds < dblRoundInBand Then
                        dblRangeToRoundTo = (dblBand1And2Range - vdblEarningsBetweenBand1AndBand2Thresholds) / 2
                    End If
                    vdblEarningsBetweenBand1AndBand2Thresholds = vdblEarningsBetweenBand1AndBand2Thresholds + dblRangeToRoundTo
                End If
            End If

        End If

        ' Band1-to-band2 earnings always count toward the rebate.
        dblBand2EmployersNICRebate = vdblEarningsBetweenBand1AndBand2Thresholds * vdblEmployersRebateRate
        dblBand2EmployersNICRebate = HalfRound(dblBand2EmployersNICRebate)

        ' Band2-to-band3 earnings count only when the secondary threshold flag is true.
        If NISecondaryThresholdGreaterThanPrimaryThreshold Then
            dblBand3EmployersNICRebate = vdblEarningsBetweenBand2AndBand3Thresholds * vdblEmployersRebateRate
            dblBand3EmployersNICRebate = HalfRound(dblBand3EmployersNICRebate)
        End If

        ' Band3-to-band4 earnings count only from TaxYear 2015 and only for NI codes "I" or "K".
        ' Any other code leaves this part at zero.
        If TaxYear >= 2015 Then
            If vstrNICode = "I" Or vstrNICode = "K" Then
                dblBand4EmployersNICRebate = vdblEarningsBetweenBand3AndBand4Thresholds * vdblEmployersRebateRate
                dblBand4EmployersNICRebate = HalfRound(dblBand4EmployersNICRebate)
            End If

        End If
        ' The parts are already rounded, and the sum goes through HalfRound once more before being
        ' returned.
        dblEmployersNICRebate = dblBand2EmployersNICRebate + dblBand3EmployersNICRebate + dblBand4EmployersNICRebate
        dblEmployersNICRebate = HalfRound(dblEmployersNICRebate)
        CalculateEmployersNICRebate = dblEmployersNICRebate

    End Function

End Class
