' Splits a pay amount into earnings bands between pairs of thresholds, loads per-period workplace
' pension threshold fields for a tax year, ranks and validates NI code letters, and moves a
' director's year-to-date NIC figures between codes. Each band helper prorates an annual threshold
' by vlngP/vlngWM and subtracts it from vdblGP to get the earnings above that threshold. It clamps
' that amount at zero and returns the difference between the results for the lower and upper
' thresholds. The director variants also read the shared PAYEX state SecondDirectorNICode,
' PayonOtherNICodeForDirectorYTD and DirectorWithMoreThan2NICodes, and they take the lower band
' amounts as arguments, so those lower bands must be worked out first.
' CalculateDirNICForDeferredCode runs a full NIC() recalculation on the PAYEX it is given and
' writes signed entries into a collection the caller owns.
Option Explicit On

Partial Public Class PAYEX

    ''' <summary>
    ''' Returns the part of vdblGP lying between the prorated secondary and primary thresholds,
    ''' found as the earnings above the secondary threshold minus the earnings above the primary
    ''' threshold.
    ''' </summary>
    Private Function CalculateEarningsBetweenSecondaryandPrimaryThreshold(ByVal vdblGP As Double, ByVal vdblSecondaryThreshold As Double, ByVal vdblPrimaryThreshold As Double, ByVal vlngP As Integer, ByVal vlngWM As Integer, ByVal vdblEarningsUptoSecondaryThreshold As Double) As Double
        ' Earnings should never be negative here
        Dim dblEarningsUptoSecT As Double
        Dim dblEarningsUptoPriT As Double
        Dim dblEarningsSecTtoPriT As Double

        ' A single period (vlngP = 1) rounds the prorated threshold with RoundNearest, and any
        ' other multiple rounds it with RoundUp. CDec converts the Double product to Decimal
        ' first, so a zero vlngWM yields an infinite Double that CDec cannot convert and raises an
        ' overflow.
        If vlngP = 1 Then
            dblEarningsUptoSecT = vdblGP - Me.RoundNearest(CDec(vdblSecondaryThreshold * vlngP / vlngWM))
        Else
            dblEarningsUptoSecT = vdblGP - Me.RoundUp(CDec(vdblSecondaryThreshold * vlngP / vlngWM))
        End If
        ' Pay below the secondary threshold leaves nothing above it, so the amount is clamped to
        ' zero rather than going negative.
        If dblEarningsUptoSecT < 0 Then
            dblEarningsUptoSecT = 0
        End If

        ' Same rounding rule as the secondary threshold, so both edges of the band are rounded on
        ' the same basis.
        If vlngP = 1 Then
            dblEarningsUptoPriT = vdblGP - Me.RoundNearest(CDec(vdblPrimaryThreshold * vlngP / vlngWM))
        Else
            dblEarningsUptoPriT = vdblGP - Me.RoundUp(CDec(vdblPrimaryThreshold * vlngP / vlngWM))
        End If
        If dblEarningsUptoPriT < 0 Then
            dblEarningsUptoPriT = 0
        End If

        ' Example with vlngP 1, vlngWM 52, and secondary 5200 and primary 6240 prorating exactly
        ' to 100 and 120: pay 150 gives 50 - 30 = 20, pay 110 gives 10 - 0 = 10, and pay 90 gives
        ' 0.
        dblEarningsSecTtoPriT = dblEarningsUptoSecT - dblEarningsUptoPriT
        ' If the primary threshold is set below the secondary one, the difference turns negative
        ' and this clamp makes the band zero.
        If dblEarningsSecTtoPriT < 0 Then
            dblEarningsSecTtoPriT = 0
        End If

        Return dblEarningsSecTtoPriT

    End Function
    ''' <summary>
    ''' Director form of the secondary-to-primary band. The result depends on pay already recorded
    ''' under another NI code this year (PayonOtherNICodeForDirectorYTD) and on the LEL and
    ''' LEL-to-secondary amounts the caller has already worked out. When SecondDirectorNICode is
    ''' False no branch assigns the band, so 0 is returned. Unlike the other helpers the result is
    ''' not clamped at zero, so it can come back negative.
    ''' </summary>
    Private Function CalculateEarningsBetweenSecondaryandPrimaryThresholdDir(ByVal vdblGP As Double, ByVal vdblSecondaryThreshold As Double, ByVal vdblPrimaryThreshold As Double, ByVal vlngP As Integer, ByVal vlngWM As Integer, ByVal vdblEarningsLELtoSecondaryThreshold As Double, ByVal vdblEarningsUptoLEL As Double) As Double
        ' Earnings should never be negative here
        Dim dblEarningsUptoSecT As Double
        Dim dblEarningsUptoPriT As Double
        Dim dblEarningsSecTtoPriT As Double

        dblEarningsUptoSecT = vdblGP - Me.RoundUp(CDec(vdblSecondaryThreshold * vlngP / vlngWM))
        ' Both thresholds use RoundUp here even for a single period, so figures can differ from
        ' the non-director helper when vlngP is 1.
        If dblEarningsUptoSecT < 0 Then dblEarningsUptoSecT = 0

        dblEarningsUptoPriT = vdblGP - Me.RoundUp(CDec(vdblPrimaryThreshold * vlngP / vlngWM))
        If dblEarningsUptoPriT < 0 Then dblEarningsUptoPriT = 0

        ' Only a director flagged with a second NI code gets a nonzero band from this method.
        If SecondDirectorNICode = True Then
            ' When other-code pay is above the prorated primary threshold, this code's share of
            ' the band comes from the threshold less the bands already counted, as set below.
            If PayonOtherNICodeForDirectorYTD > Me.RoundUp(CDec(vdblPrimaryThreshold * vlngP / vlngWM)) Then
                dblEarningsSecTtoPriT = vdblGP - PayonOtherNICodeForDirectorYTD - dblEarningsUptoPriT
                ' With a prorated primary of 120 and both lower bands at 0 this gives -120. A
                ' director with more than two codes gets 0 instead.
                dblEarningsSecTtoPriT = -Me.RoundUp(CDec(vdblPrimaryThreshold * vlngP / vlngWM)) - vdblEarningsUptoLEL - vdblEarningsLELtoSecondaryThreshold
                If DirectorWithMoreThan2NICodes Then
                    dblEarningsSecTtoPriT = 0
                End If
            Else
                ' Otherwise the band is the current pay less other-code pay, less the lower
                ' amounts already counted, and less the earnings above the primary threshold. The
                ' three cases differ in which lower amounts are subtracted, chosen by the signs of
                ' the up-to-LEL and LEL-to-secondary figures.
                If vdblEarningsUptoLEL < 0 And vdblEarningsLELtoSecondaryThreshold <= 0 Then
                    ' Here the up-to-LEL figure is negative and the LEL-to-secondary figure is not
                    ' positive, so the unprorated secondary threshold is added back to them before
                    ' they are subtracted.
                    dblEarningsSecTtoPriT = vdblGP - PayonOtherNICodeForDirectorYTD - (vdblSecondaryThreshold + vdblEarningsLELtoSecondaryThreshold + vdblEarningsUptoLEL) - dblEarningsUptoPriT
                ElseIf vdblEarningsUptoLEL < 0 And vdblEarningsLELtoSecondaryThreshold > 0 Then
                    dblEarningsSecTtoPriT = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsLELtoSecondaryThreshold - dblEarningsUptoPriT
                Else
                    ' Example: pay 200, no other-code pay, up-to-LEL 100, LEL-to-secondary 0, and
                    ' a prorated primary of 120 (so 80 above it) gives 200 - 0 - 0 - 100 - 80 =
                    ' 20.
                    dblEarningsSecTtoPriT = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsLELtoSecondaryThreshold - vdblEarningsUptoLEL - dblEarningsUptoPriT
                End If
            End If
        End If

        Return dblEarningsSecTtoPriT

    End Function
    ''' <summary>
    ''' Returns the part of vdblGP between the prorated primary threshold and the UAP, computed the
    ''' same way as the secondary-to-primary band: earnings above primary minus earnings above UAP,
    ''' each clamped at zero.
    ''' </summary>
    Private Function CalculateEarningsBetweenPrimaryThresholdandUAP(ByVal vdblGP As Double, ByVal vdblPrimaryThreshold As Double, ByVal vdblUAP As Double, ByVal vlngP As Integer, ByVal vlngWM As Integer, ByVal vdblEarningsUptoPrimaryThreshold As Double) As Double
        ' Earnings should never be negative here
        Dim dblEarningsUptoPriT As Double
        Dim dblEarningsUptoUAP As Double
        Dim dblEarningsPrimaryThresholdtoUAP As Double

        ' Same rounding rule as the other bands: RoundNearest for one period and RoundUp for a
        ' multiple.
        If vlngP = 1 Then
            dblEarningsUptoPriT = vdblGP - Me.RoundNearest(CDec(vdblPrimaryThreshold * vlngP / vlngWM))
        Else
            dblEarningsUptoPriT = vdblGP - Me.RoundUp(CDec(vdblPrimaryThreshold * vlngP / vlngWM))
        End If
        If dblEarningsUptoPriT < 0 Then
            dblEarningsUptoPriT = 0
        End If

        ' The UAP edge is rounded by the same rule so that the two subtractions stay comparable.
        If vlngP = 1 Then
            dblEarningsUptoUAP = vdblGP - Me.RoundNearest(CDec(vdblUAP * vlngP / vlngWM))
        Else
            dblEarningsUptoUAP = vdblGP - Me.RoundUp(CDec(vdblUAP * vlngP / vlngWM))
        End If
        If dblEarningsUptoUAP < 0 Then
            dblEarningsUptoUAP = 0
        End If

        ' Example with primary and UAP prorating to 120 and 800: pay 1000 gives 880 - 200 = 680,
        ' pay 500 gives 380 - 0 = 380, and pay 100 gives 0.
        dblEarningsPrimaryThresholdtoUAP = dblEarningsUptoPriT - dblEarningsUptoUAP
        If dblEarningsPrimaryThresholdtoUAP < 0 Then
            dblEarningsPrimaryThresholdtoUAP = 0
        End If

        Return dblEarningsPrimaryThresholdtoUAP

    End Function
    ''' <summary>
    ''' Director form of the primary-to-UAP band. It takes the three lower band amounts already
    ''' worked out for this code and reads the same shared director state as the
    ''' secondary-to-primary variant. When SecondDirectorNICode is False the band stays at 0, and
    ''' every path ends with a clamp at zero.
    ''' </summary>
    Private Function CalculateEarningsBetweenPrimaryThresholdandUAPDir(ByVal vdblGP As Double, ByVal vdblPrimaryThreshold As Double, ByVal vdblUAP As Double, ByVal vlngP As Integer, ByVal vlngWM As Integer, ByVal vdblEarningsSecTtoPrimaryThreshold As Double, ByVal vdblEarningsUptoLEL As Double, ByVal vdblEarningsLELtoSecT As Double) As Double
        ' Earnings should never be negative here
        Dim dblEarningsUptoPriT As Double
        Dim dblEarningsUptoUAP As Double
        Dim dblEarningsPrimaryThresholdtoUAP As Double

        dblEarningsUptoPriT = vdblGP - Me.RoundUp(CDec(vdblPrimaryThreshold * vlngP / vlngWM))
        If dblEarningsUptoPriT < 0 Then dblEarningsUptoPriT = 0
        dblEarningsUptoUAP = vdblGP - Me.RoundUp(CDec(vdblUAP * vlngP / vlngWM))
        If dblEarningsUptoUAP < 0 Then dblEarningsUptoUAP = 0

        ' The values used below follow the usual rule, RoundNearest for one period and RoundUp for
        ' a multiple, and each is clamped at zero.
        If vlngP = 1 Then
            dblEarningsUptoPriT = vdblGP - Me.RoundNearest(CDec(vdblPrimaryThreshold * vlngP / vlngWM))
            dblEarningsUptoUAP = vdblGP - Me.RoundNearest(CDec(vdblUAP * vlngP / vlngWM))
        Else
            dblEarningsUptoPriT = vdblGP - Me.RoundUp(CDec(vdblPrimaryThreshold * vlngP / vlngWM))
            dblEarningsUptoUAP = vdblGP - Me.RoundUp(CDec(vdblUAP * vlngP / vlngWM))
        End If
        If dblEarningsUptoPriT < 0 Then dblEarningsUptoPriT = 0
        If dblEarningsUptoUAP < 0 Then dblEarningsUptoUAP = 0

        If SecondDirectorNICode = True Then
            ' When pay on the other code already passes the prorated UAP, the band is built from
            ' the negated threshold less the lower bands, then capped at the plain primary-to-UAP
            ' width for this pay.
            If PayonOtherNICodeForDirectorYTD > Me.RoundUp(CDec(vdblUAP * vlngP / vlngWM)) Then
                dblEarningsPrimaryThresholdtoUAP = 0
                ' For example, a prorated UAP of 800 with lower bands of 0 gives -800. That is
                ' below any non-negative cap, so the final clamp returns 0.
                dblEarningsPrimaryThresholdtoUAP = -Me.RoundUp(CDec(vdblUAP * vlngP / vlngWM)) - vdblEarningsUptoLEL - vdblEarningsLELtoSecT - vdblEarningsSecTtoPrimaryThreshold
                If dblEarningsPrimaryThresholdtoUAP > (dblEarningsUptoPriT - dblEarningsUptoUAP) Then
                    dblEarningsPrimaryThresholdtoUAP = dblEarningsUptoPriT - dblEarningsUptoUAP
                End If
            Else
                dblEarningsPrimaryThresholdtoUAP = Me.RoundUp(CDec(vdblUAP * vlngP / vlngWM)) - PayonOtherNICodeForDirectorYTD
                ' Otherwise the case is chosen by the signs of the three lower band amounts. Each
                ' case subtracts other-code pay, the lower amounts it counts, and the earnings
                ' above the UAP from the current pay.
                If vdblEarningsUptoLEL <= 0 And vdblEarningsLELtoSecT <= 0 And vdblEarningsSecTtoPrimaryThreshold <= 0 Then
                    If SecondDirectorNICode = True Then
                        ' All three lower amounts are non-positive, so the unprorated primary
                        ' threshold is added back to them before they are subtracted.
                        dblEarningsPrimaryThresholdtoUAP = vdblGP - PayonOtherNICodeForDirectorYTD - (vdblPrimaryThreshold + vdblEarningsUptoLEL + vdblEarningsLELtoSecT + vdblEarningsSecTtoPrimaryThreshold) - dblEarningsUptoUAP
                    Else
                        dblEarningsPrimaryThresholdtoUAP = vdblGP - PayonOtherNICodeForDirectorYTD - (vdblEarningsUptoLEL + vdblEarningsLELtoSecT + vdblEarningsSecTtoPrimaryThreshold) - dblEarningsUptoUAP
                    End If
                ElseIf vdblEarningsUptoLEL <= 0 And vdblEarningsLELtoSecT > 0 Then
                    dblEarningsPrimaryThresholdtoUAP = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsLELtoSecT - vdblEarningsSecTtoPrimaryThreshold - dblEarningsUptoUAP
                ElseIf vdblEarningsUptoLEL <= 0 And vdblEarningsLELtoSecT <= 0 Then
                    dblEarningsPrimaryThresholdtoUAP = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsSecTtoPrimaryThreshold - dblEarningsUptoUAP
                Else
                    ' Up-to-LEL is positive, so all three lower amounts are subtracted. Example:
                    ' pay 1000, other-code pay 0, lower amounts 100, 20 and 0, and a prorated UAP
                    ' of 800 (200 above it) gives 1000 - 100 - 20 - 0 - 200 = 680.
                    dblEarningsPrimaryThresholdtoUAP = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsUptoLEL - vdblEarningsLELtoSecT - vdblEarningsSecTtoPrimaryThreshold - dblEarningsUptoUAP
                End If
            End If
        End If
        ' A negative result from any branch ends as zero.
        If dblEarningsPrimaryThresholdtoUAP < 0 Then dblEarningsPrimaryThresholdtoUAP = 0
        Return dblEarningsPrimaryThresholdtoUAP

    End Function


    ''' <summary>
    ''' Loads the workplace pension figures for TaxYear into the class fields. For each year from
    ''' 2012 to 2017 it sets the QualEarnLET, QualEarnUET and AutoEnroleTrigger groups, each as an
    ''' annual value plus weekly, monthly, 2-weekly, 4-weekly, quarterly and biannual values. Any
    ''' other TaxYear matches no case, so the fields keep what they held before. PAYErr becomes 0 on
    ''' completion, or 99 if an error jumps to catchme.
    ''' </summary>
    Public Sub WorkplacePensions()
        ' Works out the secotory qualifying earnings amounts for workplace pensions
        On Error GoTo catchme

        ' The per-year tables are written out in full. A new year needs its own Case setting all
        ' 21 fields, or the fields it leaves out keep values from an earlier load.
        Select Case TaxYear
            Case 2012
                WorkplacePensionQualEarnLETAnnually = 5035
                WorkplacePensionQualEarnLETWeekly = 96.83
                WorkplacePensionQualEarnLETMonthly = 419.58
                WorkplacePensionQualEarnLET2Weekly = 193.65
                WorkplacePensionQualEarnLET4Weekly = 387.31
                WorkplacePensionQualEarnLETQuarterly = 1258.75
                WorkplacePensionQualEarnLETBiannually = 2517.5
                WorkplacePensionQualEarnUETAnnually = 33540
                WorkplacePensionQualEarnUETWeekly = 645
                WorkplacePensionQualEarnUETMonthly = 2795
                WorkplacePensionQualEarnUET2Weekly = 1290
                WorkplacePensionQualEarnUET4Weekly = 2580
                WorkplacePensionQualEarnUETQuarterly = 8385
                WorkplacePensionQualEarnUETBiannually = 16770
                WorkplacePensionAutoEnroleTriggerAnnually = 7475
                WorkplacePensionAutoEnroleTriggerWeekly = 143.75
                WorkplacePensionAutoEnroleTriggerMonthly = 622.92
                WorkplacePensionAutoEnroleTrigger2Weekly = 287.5
                WorkplacePensionAutoEnroleTrigger4Weekly = 575
                WorkplacePensionAutoEnroleTriggerQuarterly = 1868.75
                WorkplacePensionAutoEnroleTriggerBiannually = 3737.5
            Case 2013
                WorkplacePensionQualEarnLETAnnually = 5668
                WorkplacePensionQualEarnLETWeekly = 109
                WorkplacePensionQualEarnLETMonthly = 473
                WorkplacePensionQualEarnLET2Weekly = 218
                WorkplacePensionQualEarnLET4Weekly = 436
                WorkplacePensionQualEarnLETQuarterly = 1417
                WorkplacePensionQualEarnLETBiannually = 2834
                WorkplacePensionQualEarnUETAnnually = 41450
                WorkplacePensionQualEarnUETWeekly = 797
                WorkplacePensionQualEarnUETMonthly = 3454
                WorkplacePensionQualEarnUET2Weekly = 1594
                WorkplacePensionQualEarnUET4Weekly = 3188
                WorkplacePensionQualEarnUETQuarterly = 10363
                WorkplacePensionQualEarnUETBiannually = 20725
                WorkplacePensionAutoEnroleTriggerAnnually = 9440
                WorkplacePensionAutoEnroleTriggerWeekly = 182
                WorkplacePensionAutoEnroleTriggerMonthly = 786
                WorkplacePensionAutoEnroleTrigger2Weekly = 364
                WorkplacePensionAutoEnroleTrigger4Weekly = 727
                WorkplacePensionAutoEnroleTriggerQuarterly = 2360
                WorkplacePensionAutoEnroleTriggerBiannually = 4720
            Case 2014
                WorkplacePensionQualEarnLETAnnually = 5772
                WorkplacePensionQualEarnLETWeekly = 111
                WorkplacePensionQualEarnLETMonthly = 481
                WorkplacePensionQualEarnLET2Weekly = 222
                WorkplacePensionQualEarnLET4Weekly = 444
                WorkplacePensionQualEarnLETQuarterly = 1443
                WorkplacePensionQualEarnLETBiannually = 2886
                WorkplacePensionQualEarnUETAnnually = 41865
                WorkplacePensionQualEarnUETWeekly = 805
                WorkplacePensionQualEarnUETMonthly = 3489
                WorkplacePensionQualEarnUET2Weekly = 1611
                WorkplacePensionQualEarnUET4Weekly = 3221
                WorkplacePensionQualEarnUETQuarterly = 10467
                WorkplacePensionQualEarnUETBiannually = 20933
                WorkplacePensionAutoEnroleTriggerAnnually = 10000
                WorkplacePensionAutoEnroleTriggerWeekly = 192
                WorkplacePensionAutoEnroleTriggerMonthly = 833
                WorkplacePensionAutoEnroleTrigger2Weekly = 384
                WorkplacePensionAutoEnroleTrigger4Weekly = 768
                WorkplacePensionAutoEnroleTriggerQuarterly = 2499
                WorkplacePensionAutoEnroleTriggerBiannually = 4998
            ' 2015 and 2016 share the same QualEarnLET values, and the AutoEnroleTrigger values
            ' are the same for every year from 2014 to 2017.
            Case 2015
                WorkplacePensionQualEarnLETAnnually = 5824
                WorkplacePensionQualEarnLETWeekly = 112
                WorkplacePensionQualEarnLETMonthly = 486
                WorkplacePensionQualEarnLET2Weekly = 224
                WorkplacePensionQualEarnLET4Weekly = 448
                WorkplacePensionQualEarnLETQuarterly = 1456
                WorkplacePensionQualEarnLETBiannually = 2912
                WorkplacePensionQualEarnUETAnnually = 42385
                WorkplacePensionQualEarnUETWeekly = 815
                WorkplacePensionQualEarnUETMonthly = 3532
                WorkplacePensionQualEarnUET2Weekly = 1631
                WorkplacePensionQualEarnUET4Weekly = 3261
                WorkplacePensionQualEarnUETQuarterly = 10597
                WorkplacePensionQualEarnUETBiannually = 21193
                WorkplacePensionAutoEnroleTriggerAnnually = 10000
                WorkplacePensionAutoEnroleTriggerWeekly = 192
                WorkplacePensionAutoEnroleTriggerMonthly = 833
                WorkplacePensionAutoEnroleTrigger2Weekly = 384
                WorkplacePensionAutoEnroleTrigger4Weekly = 768
                WorkplacePensionAutoEnroleTriggerQuarterly = 2499
                WorkplacePensionAutoEnroleTriggerBiannually = 4998
            Case 2016
                WorkplacePensionQualEarnLETAnnually = 5824
                WorkplacePensionQualEarnLETWeekly = 112
                WorkplacePensionQualEarnLETMonthly = 486
                WorkplacePensionQualEarnLET2Weekly = 224
                WorkplacePensionQualEarnLET4Weekly = 448
                WorkplacePensionQualEarnLETQuarterly = 1456
                WorkplacePensionQualEarnLETBiannually = 2912
                WorkplacePensionQualEarnUETAnnually = 43000
                WorkplacePensionQualEarnUETWeekly = 827
                WorkplacePensionQualEarnUETMonthly = 3583
                WorkplacePensionQualEarnUET2Weekly = 1654
                WorkplacePensionQualEarnUET4Weekly = 3308
                WorkplacePensionQualEarnUETQuarterly = 10750
                WorkplacePensionQualEarnUETBiannually = 21500
                WorkplacePensionAutoEnroleTriggerAnnually = 10000
                WorkplacePensionAutoEnroleTriggerWeekly = 192
                WorkplacePensionAutoEnroleTriggerMonthly = 833
                WorkplacePensionAutoEnroleTrigger2Weekly = 384
                WorkplacePensionAutoEnroleTrigger4Weekly = 768
                WorkplacePensionAutoEnroleTriggerQuarterly = 2499
                WorkplacePensionAutoEnroleTriggerBiannually = 4998
            Case 2017
                WorkplacePensionQualEarnLETAnnually = 5876
                WorkplacePensionQualEarnLETWeekly = 113
                WorkplacePensionQualEarnLETMonthly = 490
                WorkplacePensionQualEarnLET2Weekly = 226
                WorkplacePensionQualEarnLET4Weekly = 452
                WorkplacePensionQualEarnLETQuarterly = 1469
                WorkplacePensionQualEarnLETBiannually = 2938
                WorkplacePensionQualEarnUETAnnually = 45000
                WorkplacePensionQualEarnUETWeekly = 866
                WorkplacePensionQualEarnUETMonthly = 3750
                WorkplacePensionQualEarnUET2Weekly = 1731
                WorkplacePensionQualEarnUET4Weekly = 3462
                WorkplacePensionQualEarnUETQuarterly = 11250
                WorkplacePensionQualEarnUETBiannually = 22500
                WorkplacePensionAutoEnroleTriggerAnnually = 10000
                WorkplacePensionAutoEnroleTriggerWeekly = 192
                WorkplacePensionAutoEnroleTriggerMonthly = 833
                WorkplacePensionAutoEnroleTrigger2Weekly = 384
                WorkplacePensionAutoEnroleTrigger4Weekly = 768
                WorkplacePensionAutoEnroleTriggerQuarterly = 2499
                WorkplacePensionAutoEnroleTriggerBiannually = 4998
        End Select
        ' Reached when the Select finished without error, including years with no matching case.
        PAYErr = 0
        Exit Sub
catchme:
        PAYErr = 99
    End Sub

    ''' <summary>
    ''' Returns the part of vdblGP between the LEL and the prorated primary threshold: pay less the
    ''' caller's up-to-LEL amount less the earnings above the primary threshold, clamped at zero.
    ''' Example: pay 150, up-to-LEL 100, and a primary prorating to 120 gives 150 - 100 - 30 = 20.
    ''' </summary>
    Private Function CalculateEarningsBetweenLELandPrimaryThreshold(ByVal vdblGP As Double, ByVal vdblPriThreshold As Double, ByVal vlngP As Integer, ByVal vlngWM As Integer, ByVal vdblEarningsUptoLEL As Double) As Double
        ' Earnings should never be negative here
        Dim dblEarningsUptoPriT As Double
        Dim dblEarningsLELtoPriT As Double

        If vlngP = 1 Then
            dblEarningsUptoPriT = vdblGP - Me.RoundNearest(CDec(vdblPriThreshold * vlngP / vlngWM))
        Else
            dblEarningsUptoPriT = vdblGP - Me.RoundUp(CDec(vdblPriThreshold * vlngP / vlngWM))
        End If
        If dblEarningsUptoPriT < 0 Then
            dblEarningsUptoPriT = 0
        End If

        dblEarningsLELtoPriT = vdblGP - vdblEarningsUptoLEL - dblEarningsUptoPriT
        If dblEarningsLELtoPriT < 0 Then
            dblEarningsLELtoPriT = 0
        End If

        Return dblEarningsLELtoPriT

    End Function
    ''' <summary>
    ''' Mirror of the secondary-to-primary band for when the primary threshold is the lower one:
    ''' earnings above primary minus earnings above secondary. With primary 100 and secondary 120
    ''' prorated, pay 150 gives 50 - 30 = 20; with the thresholds the other way round, the clamp
    ''' returns 0.
    ''' </summary>
    Private Function CalculateEarningsBetweenPrimaryandSecondaryThreshold(ByVal vdblGP As Double, ByVal vdblPrimaryThreshold As Double, ByVal vdblSecondaryThreshold As Double, ByVal vlngP As Integer, ByVal vlngWM As Integer, ByVal vdblEarningsUptoPrimaryThreshold As Double) As Double
        ' Earnings should never be negative here
        Dim dblEarningsUptoPriT As Double
        Dim dblEarningsUptoSecT As Double
        Dim dblEarningsPriTtoSeCT As Double

        If vlngP = 1 Then
            dblEarningsUptoPriT = vdblGP - Me.RoundNearest(CDec(vdblPrimaryThreshold * vlngP / vlngWM))
        Else
            dblEarningsUptoPriT = vdblGP - Me.RoundUp(CDec(vdblPrimaryThreshold * vlngP / vlngWM))
        End If
        If dblEarningsUptoPriT < 0 Then dblEarningsUptoPriT = 0

        If vlngP = 1 Then
            dblEarningsUptoSecT = vdblGP - Me.RoundNearest(CDec(vdblSecondaryThreshold * vlngP / vlngWM))
        Else
            dblEarningsUptoSecT = vdblGP - Me.RoundUp(CDec(vdblSecondaryThreshold * vlngP / vlngWM))
        End If
        If dblEarningsUptoSecT < 0 Then dblEarningsUptoSecT = 0

        dblEarningsPriTtoSeCT = dblEarningsUptoPriT - dblEarningsUptoSecT
        If dblEarningsPriTtoSeCT < 0 Then dblEarningsPriTtoSeCT = 0

        Return dblEarningsPriTtoSeCT

    End Function
    ''' <summary>
    ''' Part of vdblGP between the prorated secondary threshold and the UAP, worked out as earnings
    ''' above secondary minus earnings above UAP with the same rounding and clamping as the other
    ''' bands. For example, 100 and 800 with pay 500 gives 400 - 0 = 400.
    ''' </summary>
    Private Function CalculateEarningsBetweenSecondaryThresholdandUAP(ByVal vdblGP As Double, ByVal vdblSecondaryThreshold As Double, ByVal vdblUAP As Double, ByVal vlngP As Integer, ByVal vlngWM As Integer, ByVal vdblEarningsUptoSecondaryThreshold As Double) As Double
        ' Earnings should never be negative here
        Dim dblEarningsUptoSecT As Double
        Dim dblEarningsUptoUAP As Double
        Dim dblEarningsSecThresholdtoUAP As Double

        ' 31/01/05 ALL VALUES NEED TO BE PRORATED
        If vlngP = 1 Then
            dblEarningsUptoSecT = vdblGP - Me.RoundNearest(CDec(vdblSecondaryThreshold * vlngP / vlngWM))
        Else
            dblEarningsUptoSecT = vdblGP - Me.RoundUp(CDec(vdblSecondaryThreshold * vlngP / vlngWM))
        End If
        If dblEarningsUptoSecT < 0 Then dblEarningsUptoSecT = 0

        If vlngP = 1 Then
            dblEarningsUptoUAP = vdblGP - Me.RoundNearest(CDec(vdblUAP * vlngP / vlngWM))
        Else
            dblEarningsUptoUAP = vdblGP - Me.RoundUp(CDec(vdblUAP * vlngP / vlngWM))
        End If
        If dblEarningsUptoUAP < 0 Then dblEarningsUptoUAP = 0

        dblEarningsSecThresholdtoUAP = dblEarningsUptoSecT - dblEarningsUptoUAP
        If dblEarningsSecThresholdtoUAP < 0 Then dblEarningsSecThresholdtoUAP = 0

        Return dblEarningsSecThresholdtoUAP

    End Function
    ''' <summary>
    ''' Maps an NI code letter to a fixed rank: G to 1, E to 2, B to 3, F to 5, D to 6, and C or
    ''' lower-case c to 9. A gets 4 when vblnAPP is True (the default) and 7 otherwise. Matching is
    ''' case-sensitive apart from c, so other lower-case letters, empty strings and every unlisted
    ''' code fall to 8.
    ''' </summary>
    Public Function NICodeRank(ByVal vstrNICode As String, Optional ByVal vblnAPP As Boolean = True) As Integer
        Select Case vstrNICode
            Case "G"
                NICodeRank = 1
            Case "E"
                NICodeRank = 2
            Case "B"
                NICodeRank = 3
            Case "A"
                If vblnAPP Then
                    NICodeRank = 4
                Else
                    NICodeRank = 7
                End If
            Case "F"
                NICodeRank = 5
            Case "D"
                NICodeRank = 6
            Case "C", "c"
                NICodeRank = 9 ' Not 8
            Case Else
                NICodeRank = 8
        End Select

    End Function
    ''' <summary>
    ''' For a director whose NI code is now J, L or S, re-runs NIC() on vobjPAYEX and appends two
    ''' entries to rcolOutputTPDirNics. One holds the recalculated bands and contributions under the
    ''' new code. The other holds vobjPreviousDirNICYTD's figures negated under its old code, so
    ''' summing the collection moves the year-to-date amounts from the old code to the new one. The
    ''' return value is True in every path.
    ''' </summary>
    Public Function CalculateDirNICForDeferredCode(ByVal vobjPAYEX As PAYEX, _
                                                   ByVal vobjPreviousDirNICYTD As clsDirNIC, _
                                                   ByRef rcolOutputTPDirNics As clsDirNICs) As Boolean

        Dim lblnOK As Boolean : lblnOK = True

        ' NOTE: rcolOutputTPDirNics is passed by reference. Items are added but the Directors version is cleared if necessary before calling this sub.
        ' This function calculates NIC of vobjPreviousDirNICYTD in changed NIC stream and adds it (with sign change for removal value) directly into

        Dim objValueToAdd As clsDirNIC
        Dim objValueToRemove As clsDirNIC

        'Initialise collection and 2 objects
        objValueToAdd = New clsDirNIC
        objValueToRemove = New clsDirNIC

        ' Implement the change to pass ONLY to the correct NI Categories
        Dim strNICode As String = vobjPAYEX.NICode
        ' InStr looks for the code within "JLS"; when it is not found, both entries are skipped
        ' and nothing is added.
        If InStr(1, "JLS", strNICode) > 0 Then

            'Populate Object
            With objValueToAdd
                .NICode = strNICode
                .UP2LELEarn = vobjPreviousDirNICYTD.UP2LELEarn
                .LELToSecTEarn = vobjPreviousDirNICYTD.LELToSecTEarn
                .SecTToPriTEarn = vobjPreviousDirNICYTD.SecTToPriTEarn
                .PriTToUAPEarn = vobjPreviousDirNICYTD.PriTToUAPEarn
                .UAP2UEL = vobjPreviousDirNICYTD.UAP2UEL
                .AboveUELEarn = vobjPreviousDirNICYTD.AboveUELEarn
                .NIEE = vobjPreviousDirNICYTD.NIEE
                .NIER = vobjPreviousDirNICYTD.NIER
                .NIEeRebate = vobjPreviousDirNICYTD.NIEeRebate
                .NIErRebate = vobjPreviousDirNICYTD.NIErRebate
                .LELToPriTEarn = vobjPreviousDirNICYTD.LELToPriTEarn
                .PriTToSecTEarn = vobjPreviousDirNICYTD.PriTToSecTEarn
                .SecTToUAPEarn = vobjPreviousDirNICYTD.SecTToUAPEarn
            End With

            ' re-calculate the previous NIC in the new NIC Code (.NICode is equal to NI Code) ready to add
            vobjPAYEX.NIC()

            'Populate collection and set object to nothing
            objValueToAdd = rcolOutputTPDirNics.Add("")
            With objValueToAdd
                .NICode = strNICode
                .UP2LELEarn = Convert.ToDouble(vobjPAYEX.UP2LELEarn)
                .LELToSecTEarn = Convert.ToDouble(vobjPAYEX.LEL2SecTEarn)
                .SecTToPriTEarn = Convert.ToDouble(vobjPAYEX.SecT2PriTEarn)
                .PriTToUAPEarn = Convert.ToDouble(vobjPAYEX.PriT2UAPEarn)
                .UAP2UEL = Convert.ToDouble(vobjPAYEX.UAP2UELEarn)
                .AboveUELEarn = Convert.ToDouble(vobjPAYEX.AboveUEL)
                .NIEE = Convert.ToDouble(vobjPAYEX.NIEE)
                .NIER = Convert.ToDouble(vobjPAYEX.NIER)
                .NIEeRebate = Convert.ToDouble(vobjPAYEX.NIEeRebate)
                .NIErRebate = Convert.ToDouble(vobjPAYEX.NIErRebate)
                .LELToPriTEarn = Convert.ToDouble(vobjPAYEX.LEL2PriTEarn)
                .PriTToSecTEarn = Convert.ToDouble(vobjPAYEX.PriT2SecTEarn)
                .SecTToUAPEarn = Convert.ToDouble(vobjPAYEX.SecT2UAPEarn)
            End With

            'Populate collection and set object to nothing
            objValueToRemove = rcolOutputTPDirNics.Add("")
            With objValueToRemove
                .NICode = vobjPreviousDirNICYTD.NICode
                .UP2LELEarn = -vobjPreviousDirNICYTD.UP2LELEarn
                .LELToSecTEarn = -vobjPreviousDirNICYTD.LELToSecTEarn
                .SecTToPriTEarn = -vobjPreviousDirNICYTD.SecTToPriTEarn
                .PriTToUAPEarn = -vobjPreviousDirNICYTD.PriTToUAPEarn
                .UAP2UEL = -vobjPreviousDirNICYTD.UAP2UEL
                .AboveUELEarn = -vobjPreviousDirNICYTD.AboveUELEarn
                .NIEE = -vobjPreviousDirNICYTD.NIEE
                .NIER = -vobjPreviousDirNICYTD.NIER
                .NIEeRebate = -vobjPreviousDirNICYTD.NIEeRebate
                .NIErRebate = -vobjPreviousDirNICYTD.NIErRebate
                .LELToPriTEarn = -vobjPreviousDirNICYTD.LELToPriTEarn
                .PriTToSecTEarn = -vobjPreviousDirNICYTD.PriTToSecTEarn
                .SecTToUAPEarn = -vobjPreviousDirNICYTD.SecTToUAPEarn
            End With
        End If

        Return lblnOK

    End Function

    ''' <summary>
    ''' Sets the employee and employer pensionable pay to the part of PensPay3 between the
    ''' qualifying earnings thresholds, as returned by PensionablePayBetweenQEThresholds. Each side
    ''' runs only when its CalcAELowerAndUpper3 flag is set, and only once, because its
    ''' PensionablePayAdjustedByQEThresholds flag is set after the first adjustment. Returns True if
    ''' either side was adjusted in this call.
    ''' </summary>
    Public Function CalculateAEPensionablePayAdjustByThresholds() As Boolean
        Dim blnOk As Boolean = False
        If Me.EECalcAELowerAndUpper3 Then
            If Not Me.EEPensionablePayAdjustedByQEThresholds Then
                Me.EePensPay3 = PensionablePayBetweenQEThresholds(Me.PensPay3)
                Me.EePensPay4 = PensionablePayBetweenQEThresholds(Me.PensPay3)
                Me.EEPensionablePayAdjustedByQEThresholds = True
                blnOk = True
            End If
        End If
        ' The employer side reads the same PensPay3 and runs whether or not the employee side did.
        If Me.ERCalcAELowerAndUpper3 Then
            If Not Me.ERPensionablePayAdjustedByQEThresholds Then
                Me.ErPensPay3 = PensionablePayBetweenQEThresholds(Me.PensPay3)
                Me.ERPensionablePayAdjustedByQEThresholds = True
                blnOk = True
            End If
        End If
        Return blnOk
    End Function
    ''' <summary>
    ''' Checks whether an NI code letter is allowed for the contracted-out setting in the given tax
    ''' year. It uses one pair of allowed lists for 2009 to 2011, another for 2012 to 2014, and a
    ''' third for every other year, including years before 2009.
    ''' </summary>
    Public Function ValidNICodeForContractedOutFlag(ByVal vstrNICodeLetter As String, ByVal vblnContractedOut As Boolean, ByVal vintTaxYear As Integer) As Boolean
        Dim strValidContractedOutCodes As String = ""
        Dim strValidNonContractedOutCodes As String = ""
        Dim blnOK As Boolean = False
        Select Case vintTaxYear
            Case 2009 To 2011
                strValidContractedOutCodes = "C,D,E,F,G,L,S,X"
                strValidNonContractedOutCodes = "A,B,C,J,X"
            Case 2012 To 2014
                strValidContractedOutCodes = "C,D,E,L,X"
                strValidNonContractedOutCodes = "A,B,C,J,X"
            Case Else
                strValidContractedOutCodes = "C,D,E,I,K,L,X"
                strValidNonContractedOutCodes = "A,B,C,J,M,X,Z"
        End Select
        ' Membership is a substring test on the comma-separated list. For 2013, "E" is valid when
        ' contracted out but not otherwise, while C and X appear in both lists and pass either
        ' way.
        If vblnContractedOut Then
            If strValidContractedOutCodes.Contains(vstrNICodeLetter) Then
                blnOK = True
            End If
        Else
            If strValidNonContractedOutCodes.Contains(vstrNICodeLetter) Then
                blnOK = True
            End If
        End If
        Return blnOK
    End Function
End Class
