Option Strict Off
Option Explicit On

Partial Public Class PAYEX

    ''' <summary>
    ''' Works out the National Insurance for one period and leaves every result in the class's
    ''' fields. Setting PAYErr to 32767 on entry asks only for the year's NI bands and rates. On exit
    ''' PAYErr is 0 on success, the number of the check that stopped the call, or 99 after a runtime
    ''' error. A director is worked on the annual earnings period (pro rata from the week of
    ''' appointment) on the pay to date, so a director's results are year-to-date figures.
    ''' </summary>
    Public Sub NIC()
        Dim blnGetRates As Boolean
        Dim strNICodes As String = ""
        Dim strNICode As String
        Dim intPT As Integer, intST As Integer, intRow As Integer, intCol As Integer
        Dim lngP As Integer, lngWM As Integer, lngMultiple As Integer
        Dim dblRate(33) As Double
        Dim dblGP As Double, dblLEL As Double, dblPT As Double, dblST As Double, dblUAP As Double, dblUEL As Double
        Dim dblUpToLEL As Double, dblLEL2SecT As Double, dblSecT2PriT As Double, dblPriT2UAP As Double
        Dim dblLEL2PriT As Double, dblPriT2SecT As Double, dblSecT2UAP As Double, dblSecT2UEL As Double
        Dim dblUAP2UEL As Double, dblAboveUEL As Double
        Dim dblBand1 As Double, dblBand2 As Double, dblBand3 As Double
        Dim dblNIEE As Double, dblNIER As Double, dblEeRebate As Double, dblErRebate As Double
        Dim dblEeNet As Double, dblEeRebateToEr As Double

        On Error GoTo NIC_ERR

        ' As in Tax(), the rates-only request is the one call that is not checked for a PIN.
        If Not PAYErr = 32767 Then
            REGCHECK()
            If PAYErr = 99 Then Exit Sub
        Else
            blnGetRates = True
        End If

        PAYErr = 1
        If TaxYear < mlng_EARLIEST_TAX_YEAR Or TaxYear > mlng_CURRENT_TAX_YEAR Then Exit Sub

        ' The secondary threshold lies below the primary one up to 2014/15 and above it from
        ' 2015/16, so the two swap places in the band arrays.
        If TaxYear >= 2015 Then
            intPT = enumNIBandInfoByTaxYear.Yr_2015_2016_Onwards_Band2_PT - enumNIBandInfoByTaxYear.Yr_2015_2016_Onwards_Band1_LEL
            intST = enumNIBandInfoByTaxYear.Yr_2015_2016_Onwards_Band3_ST - enumNIBandInfoByTaxYear.Yr_2015_2016_Onwards_Band1_LEL
        Else
            intST = enumNIBandInfoByTaxYear.Yr_2011_2012_To_2014_2015_Band2_ST - enumNIBandInfoByTaxYear.Yr_2011_2012_To_2014_2015_Band1_LEL
            intPT = enumNIBandInfoByTaxYear.Yr_2011_2012_To_2014_2015_Band3_PT - enumNIBandInfoByTaxYear.Yr_2011_2012_To_2014_2015_Band1_LEL
        End If
        SetNICRatesForTaxYear(strNICodes)
        NISecondaryThresholdGreaterThanPrimaryThreshold = (mintNICBandA(intST) > mintNICBandA(intPT))

        If blnGetRates Then
            'only the bands and rates for the year are wanted
            PAYErr = 0
            Exit Sub
        End If

        ' lngP periods of pay against thresholds of lngP / lngWM of the annual figures.
        PAYErr = 4
        Select Case PayFreq
            Case "W" : lngWM = 52 : lngP = 1
            Case "2" : lngWM = 52 : lngP = 2
            Case "4" : lngWM = 52 : lngP = 4
            Case "M" : lngWM = 12 : lngP = 1
            Case "A" : lngWM = 1 : lngP = 1
            Case Else : Exit Sub
        End Select

        PAYErr = 31
        ' T is the table method, E the exact percentage method.
        If UCase(NICalc) <> "T" And UCase(NICalc) <> "E" Then Exit Sub

        PAYErr = 32
        strNICode = UCase(Trim(NICode))
        If Len(strNICode) <> 1 OrElse InStr(strNICodes, strNICode) = 0 Then Exit Sub
        ' The row of NICRates for the letter. C for a contracted-out employer has its own row (5).
        intRow = InStr("ABCDE-FGSXJLMZIKH", strNICode) - 1
        If intRow = 2 And NIContOut <> 0 And TaxYear <= 2015 Then intRow = 5
        For intCol = 0 To 33
            dblRate(intCol) = mdblNICRates(intRow, intCol) / 100
        Next

        PAYErr = 35
        If PayWks < 0 Or PayWks > 52 Then Exit Sub
        If PayWks <> 0 Then lngP = PayWks

        PAYErr = 37
        If Director <> 0 And (DirDate < 0 Or DirDate > 364) Then Exit Sub
        PAYErr = 38
        If BFNIPayTD < 0 Then Exit Sub
        PAYErr = 41
        If BFNIEE < 0 Then Exit Sub
        PAYErr = 0

        dblGP = BasicPay + PayTaxNIC + PayNoTaxNIC - DedTaxNIC - DedNoTaxNIC + N2GPayAdj

        lngMultiple = 1
        NITableMethod = (UCase(NICalc) = "T" And Director = 0 And PayFreq <> "A")
        If Director <> 0 Then
            ' The pay to date against the thresholds for the weeks from the tax week of
            ' appointment (DirDate is the day of the tax year) to the year end.
            dblGP = dblGP + BFNIPayTD
            lngP = 52 - Int(DirDate / 7)
            lngWM = 52
        ElseIf NITableMethod Then
            ' The tables go by the week or the month: the pay for one of them is looked up and
            ' the results are multiplied back by the number of weeks or months paid.
            lngMultiple = lngP
            dblGP = SetNIGrossPayForTableMethod(dblGP / lngP, IIf(PayFreq = "M", "M", "W"), mintNICBandW, mintNICBandM)
            lngP = 1
        End If

        dblLEL = mintNICBandA(0)
        dblPT = mintNICBandA(intPT)
        dblST = mintNICBandA(intST)
        dblUAP = mintNICBandA(3)
        dblUEL = mintNICBandA(7)

        ' Pay below the LEL has no earnings in any band.
        dblUpToLEL = CalculateEarningsUptoLEL(dblGP, dblLEL, lngP, lngWM, PayFreq)
        If dblUpToLEL <> 0 Or SecondDirectorNICode Then
            If SecondDirectorNICode Then
                dblLEL2SecT = CalculateEarningsBetweenLELandSecondaryThresholdDir(dblGP, dblST, lngP, lngWM, dblUpToLEL, dblLEL)
                dblSecT2PriT = CalculateEarningsBetweenSecondaryandPrimaryThresholdDir(dblGP, dblST, dblPT, lngP, lngWM, dblLEL2SecT, dblUpToLEL)
                dblPriT2UAP = CalculateEarningsBetweenPrimaryThresholdandUAPDir(dblGP, dblPT, dblUAP, lngP, lngWM, dblSecT2PriT, dblUpToLEL, dblLEL2SecT)
            Else
                dblLEL2SecT = CalculateEarningsBetweenLELandSecondaryThreshold(dblGP, dblST, lngP, lngWM, dblUpToLEL)
                dblSecT2PriT = CalculateEarningsBetweenSecondaryandPrimaryThreshold(dblGP, dblST, dblPT, lngP, lngWM, 0)
                dblPriT2UAP = CalculateEarningsBetweenPrimaryThresholdandUAP(dblGP, dblPT, dblUAP, lngP, lngWM, 0)
            End If
            dblLEL2PriT = CalculateEarningsBetweenLELandPrimaryThreshold(dblGP, dblPT, lngP, lngWM, dblUpToLEL)
            dblPriT2SecT = CalculateEarningsBetweenPrimaryandSecondaryThreshold(dblGP, dblPT, dblST, lngP, lngWM, 0)
            dblSecT2UAP = CalculateEarningsBetweenSecondaryThresholdandUAP(dblGP, dblST, dblUAP, lngP, lngWM, 0)
            dblSecT2UEL = CalculateEarningsBetweenSTandUEL(dblGP, dblUEL, lngP, lngWM, dblST, dblUpToLEL, dblLEL2PriT, dblPriT2SecT)
            dblUAP2UEL = CalculateEarningsBetweenUAPandUEL(dblGP, dblUEL, lngP, lngWM, dblPT, dblUAP, dblUpToLEL, dblLEL2SecT + dblSecT2PriT, dblPriT2UAP)
            dblAboveUEL = CalculateEarningsAboveUEL(dblGP, dblUEL, lngP, lngWM, dblPT, dblUAP, dblUpToLEL, dblLEL2SecT + dblSecT2PriT, dblPriT2UAP, dblUAP2UEL)
        End If

        ' Bands 1 to 3 run from the LEL to the lower threshold, between the two thresholds, and
        ' from the upper threshold to the UAP, in the order the thresholds fall this year.
        If NISecondaryThresholdGreaterThanPrimaryThreshold Then
            dblBand1 = dblLEL2PriT : dblBand2 = dblPriT2SecT : dblBand3 = dblSecT2UAP
        Else
            dblBand1 = dblLEL2SecT : dblBand2 = dblSecT2PriT : dblBand3 = dblPriT2UAP
        End If
        If TaxYear >= 2016 Then
            dblNIEE = CalculateEmployeesNIC2016Onwards(dblPriT2SecT, dblRate(10), dblSecT2UEL, dblRate(11), dblAboveUEL, dblRate(16), mintNICBandW, mintNICBandM)
            dblNIER = CalculateEmployersNIC2016Onwards(dblSecT2UEL, dblRate(27), dblAboveUEL, dblRate(32), mintNICBandW, mintNICBandM)
        Else
            dblNIEE = CalculateEmployeesNIC(dblBand2, dblRate(10), dblBand3, dblRate(11), dblUAP2UEL, dblRate(12), dblAboveUEL, dblRate(16), mintNICBandW, mintNICBandM)
            dblNIER = CalculateEmployersNIC(dblBand2, dblRate(26), dblBand3, dblRate(27), dblUAP2UEL, dblRate(28), dblAboveUEL, dblRate(32), mintNICBandW, mintNICBandM)
        End If
        dblEeRebate = CalculateEmployeesNICRebate(dblBand1, dblRate(1), dblBand2, mintNICBandW, mintNICBandM)
        dblErRebate = CalculateEmployersNICRebate(dblBand1, dblRate(17), dblBand2, dblBand3, strNICode, mintNICBandW, mintNICBandM)
        ' An employee rebate larger than the employee's NIC goes to the employer.
        dblEeNet = CalculateEmployeesNetNIC(dblNIEE, dblEeRebate, dblEeRebateToEr)

        UP2LELEarn = dblUpToLEL * lngMultiple
        LEL2SecTEarn = dblLEL2SecT * lngMultiple
        SecT2PriTEarn = dblSecT2PriT * lngMultiple
        PriT2UAPEarn = dblPriT2UAP * lngMultiple
        LEL2PriTEarn = dblLEL2PriT * lngMultiple
        PriT2SecTEarn = dblPriT2SecT * lngMultiple
        SecT2UAPEarn = dblSecT2UAP * lngMultiple
        SecT2UELEarn = dblSecT2UEL * lngMultiple
        UAP2UELEarn = dblUAP2UEL * lngMultiple
        AboveUEL = dblAboveUEL * lngMultiple
        ' The same earnings under the names of the single earnings threshold (ET) years.
        LEL2EeTEarn = LEL2PriTEarn
        EeT2ErTEarn = PriT2SecTEarn + SecT2PriTEarn
        ErT2UELEarn = SecT2UELEarn
        ET2UAPEarn = PriT2UAPEarn

        NIEE = dblNIEE * lngMultiple
        NIEeRebateBeforeAdjustment = dblEeRebate * lngMultiple
        NIEeRebate = (dblEeRebate - dblEeRebateToEr) * lngMultiple
        NIEeRebatePaidToEr = dblEeRebateToEr * lngMultiple
        NIEENet = dblEeNet * lngMultiple
        NIEEPaid = NIEENet
        NIER = dblNIER * lngMultiple
        NIErRebateBeforeAdjustment = dblErRebate * lngMultiple
        NIErRebate = (dblErRebate + dblEeRebateToEr) * lngMultiple
        NIERNet = CalculateEmployersNetNIC(NIER, NIErRebate)
        TotNI = CalculateTotalNIC(NIEENet, NIERNet)

        Exit Sub

NIC_ERR:
        PAYErr = 99
    End Sub

    ''' <summary>
    ''' Loads the year's NI thresholds and rates and returns the NI letters in use that year.
    ''' NICBandW, NICBandM and NICBandA hold the LEL at 0, the lower and upper of the primary and
    ''' secondary thresholds at 1 and 2, the UAP at 3 and the UEL at 7 (from 2016/17, with no UAP,
    ''' 3 holds the UEL). TableW and TableM are the steps of the weekly and monthly tables.
    ''' </summary>
    Private Sub SetNICRatesForTaxYear(ByRef rstrNICodes As String)
        Dim intW() As Integer, intM() As Integer, intA() As Integer
        Dim dblEeRebate As Double, dblErRebate As Double
        Dim intBand As Integer

        ' Whole-year rates: employees 12% (5.85% at the married women's reduced rate) up to the
        ' UEL and 2% above it, employers 13.8%.
        Const dblEe As Double = 12
        Const dblEeReduced As Double = 5.85
        Const dblEeAdd As Double = 2
        Const dblEr As Double = 13.8

        Select Case TaxYear
            Case 2011 '2011/12
                intW = {102, 136, 139, 770, 817}
                intM = {442, 589, 602, 3337, 3540}
                intA = {5304, 7072, 7225, 40040, 42475}
                rstrNICodes = "ABCDEFGJLSX"
                dblEeRebate = 1.6
                dblErRebate = 3.7
            Case 2012 '2012/13
                intW = {107, 144, 146, 770, 817}
                intM = {464, 624, 634, 3337, 3540}
                intA = {5564, 7488, 7605, 40040, 42475}
                rstrNICodes = "ABCDEJLX"
                dblEeRebate = 1.4
                dblErRebate = 3.4
            Case 2013 '2013/14
                intW = {109, 148, 149, 770, 797}
                intM = {473, 641, 646, 3337, 3454}
                intA = {5668, 7696, 7755, 40040, 41450}
                rstrNICodes = "ABCDEJLX"
                dblEeRebate = 1.4
                dblErRebate = 3.4
            Case 2014 '2014/15
                intW = {111, 153, 153, 770, 805}
                intM = {481, 663, 663, 3337, 3489}
                intA = {5772, 7956, 7956, 40040, 41865}
                rstrNICodes = "ABCDEJLX"
                dblEeRebate = 1.4
                dblErRebate = 3.4
            Case 2015 '2015/16
                intW = {112, 155, 156, 770, 815}
                intM = {486, 672, 676, 3337, 3532}
                intA = {5824, 8060, 8112, 40040, 42385}
                rstrNICodes = "ABCDEIJKLMXZ"
                dblEeRebate = 1.4
                dblErRebate = 3.4
            Case 2016 '2016/17
                intW = {112, 155, 156, 827, 827}
                intM = {486, 672, 676, 3583, 3583}
                intA = {5824, 8060, 8112, 43000, 43000}
                rstrNICodes = "ABCHJMXZ"
            Case Else '2017/18
                intW = {113, 157, 157, 866, 866}
                intM = {490, 680, 680, 3750, 3750}
                intA = {5876, 8164, 8164, 45000, 45000}
                rstrNICodes = "ABCHJMXZ"
        End Select

        Array.Clear(mintNICBandW, 0, mintNICBandW.Length)
        Array.Clear(mintNICBandM, 0, mintNICBandM.Length)
        Array.Clear(mintNICBandA, 0, mintNICBandA.Length)
        For intBand = 0 To 4
            mintNICBandW(If(intBand = 4, 7, intBand)) = intW(intBand)
            mintNICBandM(If(intBand = 4, 7, intBand)) = intM(intBand)
            mintNICBandA(If(intBand = 4, 7, intBand)) = intA(intBand)
        Next
        TableW = 1
        TableM = 4

        Array.Clear(mdblNICRates, 0, mdblNICRates.Length)
        SetNICRatesRow(0, dblEe, dblEe, dblEeAdd, dblEr, dblEr, dblEr, 0, 0)                              'A
        SetNICRatesRow(1, dblEeReduced, dblEeReduced, dblEeAdd, dblEr, dblEr, dblEr, 0, 0)                'B
        SetNICRatesRow(2, 0, 0, 0, dblEr, dblEr, dblEr, 0, 0)                                             'C
        SetNICRatesRow(10, dblEeAdd, dblEeAdd, dblEeAdd, dblEr, dblEr, dblEr, 0, 0)                       'J
        If TaxYear <= 2015 Then
            ' Contracted out, salary related: both sides pay less up to the UAP and get a rebate
            ' below the thresholds.
            SetNICRatesRow(3, dblEe - dblEeRebate, dblEe, dblEeAdd, dblEr - dblErRebate, dblEr - dblErRebate, dblEr, dblEeRebate, dblErRebate) 'D
            SetNICRatesRow(4, dblEeReduced, dblEeReduced, dblEeAdd, dblEr - dblErRebate, dblEr - dblErRebate, dblEr, 0, dblErRebate)          'E
            SetNICRatesRow(5, 0, 0, 0, dblEr - dblErRebate, dblEr - dblErRebate, dblEr, 0, dblErRebate)                                      'C
            SetNICRatesRow(11, dblEeAdd - dblEeRebate, dblEeAdd, dblEeAdd, dblEr - dblErRebate, dblEr - dblErRebate, dblEr, dblEeRebate, dblErRebate) 'L
        End If
        If TaxYear = 2011 Then
            ' Contracted out, money purchase: the employer's rebate is 1.4%.
            SetNICRatesRow(6, dblEe - dblEeRebate, dblEe, dblEeAdd, dblEr - 1.4, dblEr - 1.4, dblEr, dblEeRebate, 1.4)   'F
            SetNICRatesRow(7, dblEeReduced, dblEeReduced, dblEeAdd, dblEr - 1.4, dblEr - 1.4, dblEr, 0, 1.4)              'G
            SetNICRatesRow(8, 0, 0, 0, dblEr - 1.4, dblEr - 1.4, dblEr, 0, 1.4)                                           'S
        End If
        If TaxYear >= 2015 Then
            ' Under 21: the employer pays nothing up to the UEL.
            SetNICRatesRow(12, dblEe, dblEe, dblEeAdd, 0, 0, 0, 0, 0)                                      'M
            SetNICRatesRow(13, dblEeAdd, dblEeAdd, dblEeAdd, 0, 0, 0, 0, 0)                                'Z
        End If
        If TaxYear = 2015 Then
            SetNICRatesRow(14, dblEe - dblEeRebate, dblEe, dblEeAdd, 0, 0, 0, dblEeRebate, dblErRebate)       'I
            SetNICRatesRow(15, dblEeAdd - dblEeRebate, dblEeAdd, dblEeAdd, 0, 0, 0, dblEeRebate, dblErRebate) 'K
        End If
        If TaxYear >= 2016 Then
            ' Apprentice under 25: the employer pays nothing up to the UEL.
            SetNICRatesRow(16, dblEe, dblEe, dblEeAdd, 0, 0, 0, 0, 0)                                      'H
        End If
    End Sub

    ''' <summary>
    ''' Fills one letter's row of NICRates, rates as percentages. Columns 9 to 16 hold the
    ''' employee's rate and 25 to 32 the employer's on the earnings from each band threshold to the
    ''' next: 9/25 from the LEL, 10/26 from band 1, 11/27 from band 2, 12/28 from the UAP and 16/32
    ''' above the UEL. Band 2 (10/26) is the employee's when the secondary threshold is the higher
    ''' one, else the employer's. Columns 1 to 8 and 17 to 24 hold the employee's and employer's
    ''' rebate rates on the bands below the thresholds.
    ''' </summary>
    Private Sub SetNICRatesRow(ByVal vintRow As Integer, ByVal vdblEe As Double, ByVal vdblEeAboveUAP As Double, ByVal vdblEeAboveUEL As Double,
                               ByVal vdblErBand2 As Double, ByVal vdblEr As Double, ByVal vdblErAboveUAP As Double,
                               ByVal vdblEeRebate As Double, ByVal vdblErRebate As Double)
        mdblNICRates(vintRow, 10) = vdblEe
        mdblNICRates(vintRow, 11) = vdblEe
        mdblNICRates(vintRow, 12) = vdblEeAboveUAP
        mdblNICRates(vintRow, 16) = vdblEeAboveUEL
        mdblNICRates(vintRow, 26) = vdblErBand2
        mdblNICRates(vintRow, 27) = vdblEr
        mdblNICRates(vintRow, 28) = vdblErAboveUAP
        mdblNICRates(vintRow, 32) = 13.8
        mdblNICRates(vintRow, 1) = vdblEeRebate
        mdblNICRates(vintRow, 2) = vdblEeRebate
        mdblNICRates(vintRow, 17) = vdblErRebate
        mdblNICRates(vintRow, 18) = vdblErRebate
        ' Under 21 and contracted out: the employer's rebate runs on up to the UAP.
        If vintRow = 14 Or vintRow = 15 Then mdblNICRates(vintRow, 19) = vdblErRebate
    End Sub

End Class
