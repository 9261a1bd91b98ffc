' Works out income tax for one pay period. It checks the tax code, pay frequency, period number
' and brought-forward figures, fills the band widths and rates for TaxYear, and then taxes the pay
' on a cumulative or non-cumulative basis, writing the results into the class's fields. A caller
' that sets PAYErr to 32767 before calling gets only that year's bands and rates, copied into the
' m-prefixed array fields. A failed check exits with PAYErr holding the code set just before it,
' and 0 marks a finished calculation. Scottish codes are worked in three outer passes, and
' weekly-type pay past period 52 is worked in two inner parts that are then added together.
Partial Public Class PAYEX

    ''' <summary>
    ''' Reads the class's input fields (TaxCode, PayFreq, TaxWM, PayWks, TaxBasis, the pay, pension
    ''' and deduction amounts and the BF brought-forward figures). It leaves TaxTP, TaxDueTD,
    ''' CFTaxPaid, CFPayTD, FreePayTD, AddPayTD, the K-code figures and the tax-split arrays as its
    ''' results.
    ''' </summary>
    Public Sub Tax()
        Dim dblAddPay As Double
        Dim dblFreePay As Double
        ' The tp...2 variables hold the first part's results of a split period while the second
        ' part is worked, and inner pass 3 adds them back in.
        Dim tpTDbal2 As Double
        Dim tpFreepayTD2 As Double
        Dim tpFreepay2 As Double
        Dim tpTaxabletp2 As Double
        Dim tpTaxDueTD2 As Double
        Dim tpKTaxDue2 As Double
        Dim tpKreglimit2 As Double
        Dim tpTaxTP2 As Double
        Dim tpCFKTax2 As Double
        Dim tpCFtaxPaid2 As Double
        ' AlignBy and SecondPay are the two shares of a split period's pay, and FirstWeeks and
        ' SecondWeeks are their week counts.
        Dim AlignBy As Double
        Dim SecondPay As Double
        Dim TotalTax As Double
        Dim FirstWeeks As Integer
        Dim Passes As Integer
        Dim SecondWksUsed As Integer
        Dim SecondWeeks As Integer
        Dim PayTP As Decimal
        ' ScotTax and GetRates are used as VB booleans, where -1 means set and 0 means not set.
        Dim ScotTax As Short
        Dim GetRates As Short
        Dim NCretcount As Short
        ' NCret is -1 for a non-cumulative basis and 0 for a cumulative one. It can change partway
        ' through a call when a period is split.
        Dim NCret As Short
        ' MaxWks becomes -1 once a weekly-type period number past 52 is seen on a cumulative
        ' basis, and it stays -1 for the rest of the call.
        Dim MaxWks As Short
        ' StoreWks keeps the checked PayWks so that each outer pass can start from it, because the
        ' split-period code rewrites PayWks.
        Dim StoreWks As Short

        On Error GoTo ErrHand

        ' Band holds the tax due at the top of each band, scaled to the periods used. Band2 holds
        ' the pay limits of the bands, and TempBand holds Band2 rounded up to whole pounds.
        Dim Band() As Double
        Dim TempSplit() As Decimal
        Dim TempBand() As Double
        Dim BandFactor2 As Double
        Dim taxabletp As Double
        Dim WholePeriodPay As Double
        Dim DvalueTD As Double
        Dim mTPLowHigh As Double
        Dim TPLowHigh As Integer
        Dim X As Short
        Dim Pass As Integer
        Dim NoPeriods As Integer
        Dim Passing As Short
        Dim Pass2 As Integer
        Dim NoPeriods2 As Integer
        Dim PayFactor As Integer
        Dim BandFactor As Short
        Dim FirstPay As Integer
        Dim Period As String
        Dim sTodo As String
        Dim Band2() As Double
        Dim Dvalue() As Double
        ' TaxSplit(0) to TaxSplit(4) hold the tax charged in each band. Element 5 is included in
        ' the totals and copies.
        Dim TaxSplit() As Decimal
        Dim WksUsed As Short
        ' TaxBand holds yearly band widths, not cumulative limits. Element 0 is the starting-rate
        ' band, which is 0 from TaxYear 2008 on. STaxBand is the Scottish set.
        Dim TaxBand(4) As Integer
        Dim STaxBand(4) As Integer
        Dim sEmergCode As String
        ' TaxRate holds percentages per band. Index Gpointer gives the rate for BR codes, and
        ' Gpointer plus 1 plus the digit gives the rate for D codes.
        Dim TaxRate(5) As Double
        Dim STaxRate(5) As Double
        Dim RestOfUKRate(5) As Double
        Dim SRITRate(5) As Double
        Dim TempBand2(4) As Double
        Dim Bvalue(4) As Double

        ' The outputs are cleared first so that an early exit on a failed check leaves no figures
        ' from an earlier call.
        CFPayTD = 0
        FreePayTD = 0
        AddPayTD = 0
        TaxPayTD = 0
        taxabletp = 0
        TaxDueTD = 0
        KTaxDue = 0
        KRegLimit = 0
        TaxTP = 0
        CFKTax = 0
        CFTaxPaid = 0
        RebateHeld = 0
        sEmergCode = ""

        ReDim Band2(4)
        ReDim TempBand(4)
        ReDim Band(4)
        ReDim TaxSplit(5)
        ReDim Dvalue(5)
        ReDim TempSplit(5)

        ' Passing saves the caller's PayWks, which may be 0, so it can be put back after each
        ' pass. A 0 is replaced by one period's weeks: 2 for fortnightly, 4 for four-weekly, and 1
        ' for weekly, monthly and annual.
        Passing = PayWks
        If PayWks = 0 Then
            Select Case PayFreq
                Case Is = "W"
                    PayWks = 1
                Case Is = "2"
                    PayWks = 2
                Case Is = "4"
                    PayWks = 4
                Case Is = "M"
                    PayWks = 1
                Case Is = "A"
                    PayWks = 1
            End Select
        End If

        'set the array of tax portions to 0
        For X = 0 To 4
            TaxSplit(X) = 0
        Next X

        ' A PAYErr of 32767 on entry asks only for the year's bands and rates, so REGCHECK is
        ' skipped. Otherwise REGCHECK runs first, and a PAYErr of 99 from it ends the call.
        If Not PAYErr = 32767 Then
            REGCHECK()
            If PAYErr = 99 Then Exit Sub
        End If

        If PAYErr = 32767 Then
            'only the bands and rates for the year are wanted
            GetRates = -1
        End If

        ' From here PAYErr is set to a code before each check, so an Exit Sub leaves the code of
        ' the check that failed. Code 1 means TaxYear is outside mlng_EARLIEST_TAX_YEAR to
        ' mlng_CURRENT_TAX_YEAR.
        PAYErr = 1
        If TaxYear < mlng_EARLIEST_TAX_YEAR Or TaxYear > mlng_CURRENT_TAX_YEAR Then Exit Sub

        If GetRates = -1 Then
            ' For a rates-only request, Period is PayFreq as given. WksUsed is 99 when TaxWM is 0,
            ' which is too high to meet any of the early-period band conditions below, so then
            ' only PayDate can pick other bands.
            Period = PayFreq
            If TaxWM <> 0 Then
                WksUsed = TaxWM
            Else
                WksUsed = 99
            End If
        Else
            ' PAYErr 2 covers the tax code checks. sTodo lists the final letters allowed on a
            ' numeric code for the year, and later years allow fewer letters.
            PAYErr = 2
            Select Case TaxYear
                Case Is < 2004
                    sTodo = "HLTPVJAY"
                Case 2004 To 2014
                    sTodo = "LTPVJY"
                Case 2015
                    sTodo = "LMNTY"
                Case Else
                    sTodo = "LMNT"
            End Select
            ' The code is trimmed and upper-cased before every check, so " s1150l " is read as
            ' S1150L.
            sEmergCode = LTrim$(RTrim$(UCase$(TaxCode)))

            ' A leading S sets ScotTax and is removed, so S1150L is checked and worked as 1150L.
            ' SNT ends the call with PAYErr 2.
            If Left$(sEmergCode, 1) = "S" Then
                ScotTax = -1
                If sEmergCode = "SNT" Then Exit Sub
                sEmergCode = Right$(sEmergCode, Len(sEmergCode) - 1)
            End If

            ' After any S is removed, the code must be 2 to 7 characters long.
            If Len(sEmergCode) < 2 Then Exit Sub
            If Len(sEmergCode) > 7 Then Exit Sub

            ' For a two-character code outside the listed special codes, a K code needs a nonzero
            ' digit (K5 passes). Any other needs a nonzero leading digit and a final letter from
            ' the fixed set L, T, P, V, J or Y, so 5L passes and Z5 fails.
            If Len(sEmergCode) = 2 Then
                If TaxYear < 2010 Then
                    If sEmergCode <> "NT" And sEmergCode <> "BR" And sEmergCode <> "D0" And sEmergCode <> "0T" And sEmergCode <> "CT" Then
                        '0L is valid, L0101 invalid, KL002 valid
                        If Left$(sEmergCode, 1) = "K" Then
                            If Val(Right$(sEmergCode, 1)) = 0 Then
                                Exit Sub
                            End If
                        ElseIf Right$(sEmergCode, 1) = "L" Or Right$(sEmergCode, 1) = "T" Or Right$(sEmergCode, 1) = "P" Or Right$(sEmergCode, 1) = "V" Or Right$(sEmergCode, 1) = "J" Or Right$(sEmergCode, 1) = "Y" Then
                            If Val(Left$(sEmergCode, 1)) = 0 Then
                                Exit Sub
                            End If
                        Else
                            Exit Sub
                        End If
                    End If
                Else
                    ' From TaxYear 2010 the two-character special codes also include D1.
                    If sEmergCode <> "NT" And sEmergCode <> "BR" And sEmergCode <> "D0" And sEmergCode <> "D1" And sEmergCode <> "0T" And sEmergCode <> "CT" And sEmergCode <> "LTD" Then
                        '0L is valid, L0101 invalid, KL002 valid
                        If Left$(sEmergCode, 1) = "K" Then
                            If Val(Right$(sEmergCode, 1)) = 0 Then
                                Exit Sub
                            End If
                        ElseIf Right$(sEmergCode, 1) = "L" Or Right$(sEmergCode, 1) = "T" Or Right$(sEmergCode, 1) = "P" Or Right$(sEmergCode, 1) = "V" Or Right$(sEmergCode, 1) = "J" Or Right$(sEmergCode, 1) = "Y" Then
                            If Val(Left$(sEmergCode, 1)) = 0 Then
                                Exit Sub
                            End If
                        Else
                            Exit Sub
                        End If
                    End If
                End If
            Else
                '0L is valid, L0101 invalid, KL002 valid
                If Left$(sEmergCode, 1) = "K" Then
                    If Val(Right$(sEmergCode, Len(sEmergCode) - 1)) = 0 Then
                        Exit Sub
                    End If
                ElseIf sEmergCode <> "CTI" And sEmergCode <> "CT0" And sEmergCode <> "LTD" Then
                    ' Mid$ returns an empty string past the end of sTodo, so a shorter list never
                    ' matches there. X reaches 9 only when no letter matched.
                    For X = 1 To 8
                        If Right$(sEmergCode, 1) = Mid$(sTodo, X, 1) Then Exit For
                    Next X
                    If X = 9 Then Exit Sub
                    If Val(Left$(sEmergCode, Len(sEmergCode) - 1)) = 0 Then
                        Exit Sub
                    End If
                End If
            End If

            ' PAYErr 3 precedes the basis choice: a nonzero TaxBasis selects the non-cumulative
            ' basis for the whole call.
            PAYErr = 3

            If TaxBasis <> 0 Then
                'non-cumulative
                NCret = -1
            End If

            ' PAYErr 4: the first letter of PayFreq, upper-cased, must be W, 2, 4, M or A. X
            ' reaches 6 only when none of them matched.
            PAYErr = 4
            sTodo = "W24MA"
            Period = Left$(UCase$(PayFreq), 1)
            For X = 1 To 5
                If Period = Mid$(sTodo, X, 1) Then Exit For
            Next X

            If X = 6 Then Exit Sub

            ' PAYErr 5: TaxWM, the period number, must be nonzero and no higher than 53 weekly, 54
            ' fortnightly, 56 four-weekly or 12 monthly. Annual pay has no upper limit here.
            PAYErr = 5
            If TaxWM = 0 Then Exit Sub
            Select Case Period
                Case "W"
                    If TaxWM > 53 Then
                        Exit Sub
                    End If
                Case "2"
                    If TaxWM > 54 Then
                        Exit Sub
                    End If
                Case "4"
                    If TaxWM > 56 Then
                        Exit Sub
                    End If
                Case "M"
                    If TaxWM > 12 Then
                        Exit Sub
                    End If
            End Select
            WksUsed = TaxWM
            PAYErr = 6

            ' PayTP is this period's taxable pay: basic pay and the taxable additions, less the
            ' four employee pension contributions and the pre-tax deductions, plus N2GPayAdj.
            PayTP = _
            BasicPay + PayTaxNIC + PayTaxNoNIC - EePens1 - EePens2 - EePens3 - EePens4 - DedTaxNIC - DedTaxNoNIC + N2GPayAdj

            ' Contributions to pension 1 under scheme H and pension 2 under schemes G or H are
            ' added back, so for those schemes the contribution does not lower taxable pay.
            If Pens1Scheme = "H" Then
                PayTP = PayTP + EePens1
            End If

            If Pens2Scheme = "G" Or Pens2Scheme = "H" Then
                PayTP = PayTP + EePens2
            End If

            ' When NetPayArrangementPens3 is relief at source, both EePens3 and EePens4 are added
            ' back in the same way.
            If NetPayArrangementPens3 = PAYEX.qgPensionCalculationOperation.qgPensionCalculationOperationReliefAtSource Then
                PayTP = PayTP + EePens3
            End If
            If NetPayArrangementPens3 = PAYEX.qgPensionCalculationOperation.qgPensionCalculationOperationReliefAtSource Then
                PayTP = PayTP + EePens4
            End If
            If Pens1Scheme = "C" Or Pens1Scheme = "D" Or _
            Pens1Scheme = "E" Then
                If Pens1ErPays = 0 Then
                    PayTP = PayTP
                End If
            End If

            ' PAYErr 17, 18 and 19 reject a negative brought-forward pay, tax paid or tax due.
            PAYErr = 17
            If BFPayTD < 0 Then Exit Sub
            PAYErr = 18
            If BFTaxPaid < 0 Then Exit Sub
            PAYErr = 19
            If BFTaxDue < 0 Then Exit Sub
            ' PAYErr 44: when any brought-forward tax due or K tax exists, tax paid must equal
            ' BFTaxDue less BFKTax. If BFTaxPaid is 0 it is filled in, so due 500 and K tax 50
            ' give 450, and a negative result still fails.
            PAYErr = 44
            If BFTaxDue = 0 And BFKTax = 0 Then
            Else
                If BFTaxPaid <> 0 Then
                    If BFTaxDue - BFKTax <> BFTaxPaid Then Exit Sub
                Else
                    BFTaxPaid = BFTaxDue - BFKTax
                    If BFTaxPaid < 0 Then Exit Sub
                End If
            End If
            PAYErr = 21
            PAYErr = 35
            ' PAYErr 35 rejects more than 52 weeks in one payment.
            If PayWks > 52 Then
                Exit Sub
            End If
            StoreWks = PayWks
            ' Reaching here means every check passed. StoreWks now holds the checked week count
            ' that the passes below start from.
            PAYErr = 0

        End If

        ' Each year sets band widths and rates, the flat rates SCRate and SCIRate for CT and CTI
        ' codes, and Gpointer as the basic-rate index. It also sets MaxRate as the cap percentage
        ' used for K codes and, from TaxYear 2015, for other codes, and it sets EmergencyTaxCode.
        Select Case TaxYear
            Case 2004 '2004/2005
                TaxBand(0) = 2020
                TaxBand(1) = 29380
                TaxRate(0) = 10
                TaxRate(1) = 22
                TaxRate(2) = 40
                STaxRate(0) = 10
                STaxRate(1) = 22
                STaxRate(2) = 40
                ' Different band widths are swapped in for an early payment: PayDate 1 to 42, or
                ' with no PayDate a weekly-type period number under 7 or a month 1 payment. In
                ' several years these equal the main values.
                If (PayDate > 0 And PayDate < 43) Or ((Period = "W" Or Period = "2" Or Period = "4") And (PayDate = 0 And WksUsed < 7)) Or (Period = "M" And PayDate = 0 And WksUsed < 2) Then
                    TaxBand(0) = 1960
                    TaxBand(1) = 28540
                End If
                SCRate = 18
                Gpointer = 1
                MaxRate = 50
                RebLimit = 0
                EmergencyTaxCode = "474L"
            Case 2005 '2005/2006
                TaxBand(0) = 2090
                TaxBand(1) = 30310
                TaxRate(0) = 10
                TaxRate(1) = 22
                TaxRate(2) = 40
                STaxRate(0) = 10
                STaxRate(1) = 22
                STaxRate(2) = 40
                If (PayDate > 0 And PayDate < 43) Or ((Period = "W" Or Period = "2" Or Period = "4") And (PayDate = 0 And WksUsed < 7)) Or (Period = "M" And PayDate = 0 And WksUsed < 2) Then
                    TaxBand(0) = 2020
                    TaxBand(1) = 29380
                End If
                SCRate = 18
                Gpointer = 1
                MaxRate = 50
                RebLimit = 0
                EmergencyTaxCode = "489L"
            Case 2006 '2006/2007
                TaxBand(0) = 2150
                TaxBand(1) = 31150
                TaxRate(0) = 10
                TaxRate(1) = 22
                TaxRate(2) = 40
                STaxRate(0) = 10
                STaxRate(1) = 22
                STaxRate(2) = 40
                If (PayDate > 0 And PayDate < 43) Or ((Period = "W" Or Period = "2" Or Period = "4") And (PayDate = 0 And WksUsed < 7)) Or (Period = "M" And PayDate = 0 And WksUsed < 2) Then
                    TaxBand(0) = 2090
                    TaxBand(1) = 30310
                End If
                SCRate = 18
                SCIRate = 30
                Gpointer = 1
                MaxRate = 50
                RebLimit = 0
                EmergencyTaxCode = "503L"
            Case 2007 '2007/2008
                TaxBand(0) = 2230
                TaxBand(1) = 32370
                TaxRate(0) = 10
                TaxRate(1) = 22
                TaxRate(2) = 40
                STaxRate(0) = 10
                STaxRate(1) = 22
                STaxRate(2) = 40
                If (PayDate > 0 And PayDate < 43) Or ((Period = "W" Or Period = "2" Or Period = "4") And (PayDate = 0 And WksUsed < 7)) Or (Period = "M" And PayDate = 0 And WksUsed < 2) Then
                    TaxBand(0) = 2150
                    TaxBand(1) = 31150
                End If
                SCRate = 20
                SCIRate = 30
                Gpointer = 1
                MaxRate = 50
                RebLimit = 0
                EmergencyTaxCode = "522L"
            Case 2008 '2008/2009
                TaxBand(0) = 0
                TaxBand(1) = 34800
                TaxRate(0) = 10
                TaxRate(1) = 20
                TaxRate(2) = 40
                STaxRate(0) = 10
                STaxRate(1) = 20
                STaxRate(2) = 40
                EmergencyTaxCode = "603L"
                If (PayDate > 0 And PayDate < 43) Or ((Period = "W" Or Period = "2" Or Period = "4") And (PayDate = 0 And WksUsed < 7)) Or (Period = "M" And PayDate = 0 And WksUsed < 2) Then
                    TaxBand(0) = 0
                    TaxBand(1) = 34600
                    EmergencyTaxCode = "543L"
                End If
                ' This second test runs after the first, so when both hold its values win. A
                ' weekly period 5 with no PayDate meets both and gets 36000 as TaxBand(1).
                If (PayDate > 42 And PayDate < 155) Or ((Period = "W" Or Period = "2" Or Period = "4") And (PayDate = 0 And WksUsed < 23)) Or (Period = "M" And PayDate = 0 And WksUsed < 6) Then
                    TaxBand(0) = 0
                    TaxBand(1) = 36000
                    EmergencyTaxCode = "543L"
                End If
                SCRate = 20
                SCIRate = 30
                Gpointer = 1
                MaxRate = 50
                RebLimit = 0
            Case 2009  '2009/2010
                TaxBand(0) = 0
                TaxBand(1) = 37400
                TaxRate(0) = 10
                TaxRate(1) = 20
                TaxRate(2) = 40
                STaxRate(0) = 10
                STaxRate(1) = 20
                STaxRate(2) = 40
                If (PayDate > 0 And PayDate < 43) Or ((Period = "W" Or Period = "2" Or Period = "4") And (PayDate = 0 And WksUsed < 7)) Or (Period = "M" And PayDate = 0 And WksUsed < 2) Then
                    TaxBand(0) = 0
                    TaxBand(1) = 37400
                End If
                SCRate = 20
                SCIRate = 30
                Gpointer = 1
                MaxRate = 50
                RebLimit = 0
                EmergencyTaxCode = "647L"
            ' From 2010 a third band width, TaxBand(2), and a fourth rate appear, and the Scottish
            ' arrays carry their own copy of the bands.
            Case 2010    '2010/2011
                TaxBand(0) = 0
                TaxBand(1) = 37400
                TaxBand(2) = 112600
                STaxBand(0) = 0
                STaxBand(1) = 37400
                STaxBand(2) = 112600
                TaxRate(0) = 10
                TaxRate(1) = 20
                TaxRate(2) = 40
                TaxRate(3) = 50
                STaxRate(0) = 10
                STaxRate(1) = 20
                STaxRate(2) = 40
                STaxRate(3) = 50
                If (PayDate > 0 And PayDate < 43) Or ((Period = "W" Or Period = "2" Or Period = "4") And (PayDate = 0 And WksUsed < 7)) Or (Period = "M" And PayDate = 0 And WksUsed < 2) Then
                    TaxBand(0) = 0
                    TaxBand(1) = 37400
                    TaxBand(2) = 112600
                End If
                SCRate = 20
                SCIRate = 30
                Gpointer = 1
                MaxRate = 50
                RebLimit = 0
                EmergencyTaxCode = "647L"
            Case 2011  '2011/12
                TaxBand(0) = 0
                TaxBand(1) = 35000
                TaxBand(2) = 115000
                STaxBand(0) = 0
                STaxBand(1) = 35000
                STaxBand(2) = 115000
                TaxRate(0) = 10
                TaxRate(1) = 20
                TaxRate(2) = 40
                TaxRate(3) = 50
                STaxRate(0) = 10
                STaxRate(1) = 20
                STaxRate(2) = 40
                STaxRate(3) = 50
                If (PayDate > 0 And PayDate < 43) Or ((Period = "W" Or Period = "2" Or Period = "4") And (PayDate = 0 And WksUsed < 7)) Or (Period = "M" And PayDate = 0 And WksUsed < 2) Then
                    TaxBand(0) = 0
                    TaxBand(1) = 35000
                    TaxBand(2) = 115000
                End If
                SCRate = 20
                SCIRate = 30
                Gpointer = 1
                MaxRate = 50
                RebLimit = 0
                EmergencyTaxCode = "747L"
            Case 2012  '2012/13
                TaxBand(0) = 0
                TaxBand(1) = 34370
                TaxBand(2) = 115630
                STaxBand(0) = 0
                STaxBand(1) = 34370
                STaxBand(2) = 115630
                TaxRate(0) = 10
                TaxRate(1) = 20
                TaxRate(2) = 40
                TaxRate(3) = 50
                STaxRate(0) = 10
                STaxRate(1) = 20
                STaxRate(2) = 40
                STaxRate(3) = 50
                If (PayDate > 0 And PayDate < 43) Or ((Period = "W" Or Period = "2" Or Period = "4") And (PayDate = 0 And WksUsed < 7)) Or (Period = "M" And PayDate = 0 And WksUsed < 2) Then
                    TaxBand(0) = 0
                    TaxBand(1) = 34370
                    TaxBand(2) = 115630
                End If
                SCRate = 20
                SCIRate = 30
                Gpointer = 1
                MaxRate = 50
                RebLimit = 0
                EmergencyTaxCode = "810L"
            Case 2013 '2013/14
                TaxBand(0) = 0
                TaxBand(1) = 32010
                TaxBand(2) = 117990
                STaxBand(0) = 0
                STaxBand(1) = 32010
                STaxBand(2) = 117990
                TaxRate(0) = 10
                TaxRate(1) = 20
                TaxRate(2) = 40
                TaxRate(3) = 45
                STaxRate(0) = 10
                STaxRate(1) = 20
                STaxRate(2) = 40
                STaxRate(3) = 45
                If (PayDate > 0 And PayDate < 43) Or ((Period = "W" Or Period = "2" Or Period = "4") And (PayDate = 0 And WksUsed < 7)) Or (Period = "M" And PayDate = 0 And WksUsed < 2) Then
                    TaxBand(0) = 0
                    TaxBand(1) = 32010
                    TaxBand(2) = 117990
                End If
                SCRate = 20
                SCIRate = 30
                Gpointer = 1
                MaxRate = 50
                RebLimit = 0
                EmergencyTaxCode = "944L"
            Case 2014 '2014/15
                TaxBand(0) = 0
                TaxBand(1) = 31865
                TaxBand(2) = 118135
                STaxBand(0) = 0
                STaxBand(1) = 31865
                STaxBand(2) = 118135
                TaxRate(0) = 10
                TaxRate(1) = 20
                TaxRate(2) = 40
                TaxRate(3) = 45
                STaxRate(0) = 10
                STaxRate(1) = 20
                STaxRate(2) = 40
                STaxRate(3) = 45
                If (PayDate > 0 And PayDate < 43) Or ((Period = "W" Or Period = "2" Or Period = "4") And (PayDate = 0 And WksUsed < 7)) Or (Period = "M" And PayDate = 0 And WksUsed < 2) Then
                    TaxBand(0) = 0
                    TaxBand(1) = 31865
                    TaxBand(2) = 118135
                End If
                SCRate = 20
                SCIRate = 30
                Gpointer = 1
                MaxRate = 50
                RebLimit = 0
                EmergencyTaxCode = "1000L"
            Case 2015 '2015/16
                TaxBand(0) = 0
                TaxBand(1) = 31785
                TaxBand(2) = 118215
                STaxBand(0) = 0
                STaxBand(1) = 31785
                STaxBand(2) = 118215
                TaxRate(0) = 10
                TaxRate(1) = 20
                TaxRate(2) = 40
                TaxRate(3) = 45
                STaxRate(0) = 10
                STaxRate(1) = 20
                STaxRate(2) = 40
                STaxRate(3) = 45
                If (PayDate > 0 And PayDate < 43) Or ((Period = "W" Or Period = "2" Or Period = "4") And (PayDate = 0 And WksUsed < 7)) Or (Period = "M" And PayDate = 0 And WksUsed < 2) Then
                    TaxBand(0) = 0
                    TaxBand(1) = 31785
                    TaxBand(2) = 118215
                End If
                SCRate = 20
                SCIRate = 30
                Gpointer = 1
                MaxRate = 50
                RebLimit = 0
                EmergencyTaxCode = "1060L"
            Case 2016 '2016/17
                TaxBand(0) = 0
                TaxBand(1) = 32000
                TaxBand(2) = 118000
                STaxBand(0) = 0
                STaxBand(1) = 32000
                STaxBand(2) = 118000
                TaxRate(0) = 10
                TaxRate(1) = 20
                TaxRate(2) = 40
                TaxRate(3) = 45
                STaxRate(0) = 10
                STaxRate(1) = 20
                STaxRate(2) = 40
                STaxRate(3) = 45
                ' From TaxYear 2016 two more rate sets are filled, SRITRate and RestOfUKRate. Only
                ' the first two passes of a Scottish calculation use them.
                RestOfUKRate(0) = 10
                RestOfUKRate(1) = 10
                RestOfUKRate(2) = 30
                RestOfUKRate(3) = 35
                SRITRate(0) = 10
                SRITRate(1) = 10
                SRITRate(2) = 10
                SRITRate(3) = 10
                If (PayDate > 0 And PayDate < 43) Or ((Period = "W" Or Period = "2" Or Period = "4") And (PayDate = 0 And WksUsed < 7)) Or (Period = "M" And PayDate = 0 And WksUsed < 2) Then
                    TaxBand(0) = 0
                    TaxBand(1) = 32000
                    TaxBand(2) = 118000
                End If
                SCRate = 20
                SCIRate = 30
                Gpointer = 1
                MaxRate = 50
                RebLimit = 0
                EmergencyTaxCode = "1100L"
            Case 2017 '2017/18
                TaxBand(0) = 0
                TaxBand(1) = 33500
                TaxBand(2) = 116500
                STaxBand(0) = 0
                STaxBand(1) = 31500
                STaxBand(2) = 118500
                TaxRate(0) = 10
                TaxRate(1) = 20
                TaxRate(2) = 40
                TaxRate(3) = 45
                STaxRate(0) = 10
                STaxRate(1) = 20
                STaxRate(2) = 40
                STaxRate(3) = 45
                RestOfUKRate(0) = 10
                RestOfUKRate(1) = 10
                RestOfUKRate(2) = 30
                RestOfUKRate(3) = 35
                SRITRate(0) = 10
                SRITRate(1) = 10
                SRITRate(2) = 10
                SRITRate(3) = 10
                If (PayDate > 0 And PayDate < 43) Or ((Period = "W" Or Period = "2" Or Period = "4") And (PayDate = 0 And WksUsed < 7)) Or (Period = "M" And PayDate = 0 And WksUsed < 2) Then
                    TaxBand(0) = 0
                    TaxBand(1) = 33500
                    TaxBand(2) = 116500

                    STaxBand(0) = 0
                    STaxBand(1) = 31500
                    STaxBand(2) = 118500
                End If
                SCRate = 20
                SCIRate = 30
                Gpointer = 1
                MaxRate = 50
                RebLimit = 0
                EmergencyTaxCode = "1150L"
        End Select

        Pass = 0
        NoPeriods = 0
        ' A Scottish code replaces the first three band widths with the Scottish ones and runs the
        ' calculation three times. Any other code runs it once.
        If ScotTax = -1 Then
            'scottish tax uses the scottish bands and is worked out on three sets of rates
            TaxBand(0) = STaxBand(0)
            TaxBand(1) = STaxBand(1)
            TaxBand(2) = STaxBand(2)
            NoPeriods = 3
        Else
            NoPeriods = 1
        End If

        ' The rates-only request ends here with PAYErr 0 after copying the local tables to the
        ' class's fields. The destination arrays must already exist with room for each source, or
        ' Array.Copy raises an error that ErrHand turns into PAYErr 99.
        If GetRates = -1 Then
            Array.Copy(TaxBand, mintTaxBand, TaxBand.Length)
            Array.Copy(STaxBand, mintSTaxBand, STaxBand.Length)
            Array.Copy(TaxRate, mdblTaxRate, TaxRate.Length)
            Array.Copy(STaxRate, mdblSTaxRate, STaxRate.Length)
            Array.Copy(SRITRate, mdblSRITRate, SRITRate.Length)
            Array.Copy(RestOfUKRate, mdblRestOfUKRate, RestOfUKRate.Length)
            PAYErr = 0
            Exit Sub
        End If

        For Pass = 1 To NoPeriods
            ' Each pass restarts from the checked week count, because the split-period code below
            ' changes PayWks and StoreWks.
            PayWks = StoreWks
            'this section sets up the rate bands to use before doing the calcs
            If ScotTax <> 0 Then
                ' From TaxYear 2016, pass 1 uses SRITRate, pass 2 RestOfUKRate and pass 3
                ' STaxRate. Earlier years use STaxRate on every pass.
                For X = 0 To 4
                    If TaxYear >= 2016 Then
                        If Pass = 1 Then
                            TaxRate(X) = SRITRate(X)
                        ElseIf Pass = 2 Then
                            TaxRate(X) = RestOfUKRate(X)
                        ElseIf Pass = 3 Then
                            TaxRate(X) = STaxRate(X)
                        End If
                    Else
                        TaxRate(X) = STaxRate(X)
                    End If
                Next X
            End If

            'push the pay to date into the calculated pay total for the year variable
            CFPayTD = BFPayTD + PayTP
            CFTaxPaid = BFTaxPaid
            ' CFTaxableBenefit carries the year's benefits forward by adding this period's benefit
            ' to the brought-forward amount.
            CFTaxableBenefit = BFTaxableBenefit + TaxableBenefitTP

            Pass2 = 1
            NoPeriods2 = 1
            Select Case Period
                ' For weekly-type pay the yearly bands are divided by 52 per week. PayFactor is
                ' the weeks in one period, taken from CInt of the frequency character, so
                ' fortnightly gives 2.
                Case "W", "2", "4"
                    BandFactor = 52
                    If Period = "W" Then
                        PayFactor = 1
                    Else
                        PayFactor = CInt(Period)
                    End If
                    ' On a non-cumulative basis, WksUsed starts as one period's weeks, plus the
                    ' extra weeks when a payment covers more than one period.
                    If NCret = -1 Then
                        WksUsed = PayFactor
                        If StoreWks > PayFactor Then
                            WksUsed = WksUsed + StoreWks - PayFactor
                        End If
                    Else
                        ' On a cumulative basis a period number over 52 is beyond the year's
                        ' bands, so the pay is split. Fortnightly period 54 paying 2000 for 4
                        ' weeks gives AlignBy 1000 over 2 weeks, taxed cumulatively at week 52,
                        ' and SecondPay 1000 over 2 weeks, taxed non-cumulatively. Inner pass 3
                        ' adds the two.
                        If WksUsed > 52 Then
                            MaxWks = -1
                            If StoreWks > PayFactor Then
                                AlignBy = CDbl(PayTP / StoreWks * (StoreWks - PayFactor))
                                SecondPay = CDbl(PayTP / StoreWks * PayFactor)
                                FirstWeeks = StoreWks - PayFactor
                                SecondWeeks = PayFactor
                                SecondWksUsed = WksUsed
                                NCret = 0
                                NoPeriods2 = 3
                            Else
                                AlignBy = PayTP
                                FirstWeeks = StoreWks
                                WksUsed = 1
                                NCret = -1
                            End If
                        End If
                    End If
                ' Monthly pay divides the bands by 12. Month 1 basis uses one month, and the
                ' cumulative basis keeps TaxWM.
                Case "M"
                    BandFactor = 12
                    If NCret = -1 Then
                        WksUsed = 1
                    End If
                    PayFactor = 1
                ' Annual pay uses twelve twelfths, which is the whole year's bands, with one
                ' period.
                Case "A"
                    BandFactor = 12
                    WksUsed = 12
                    PayFactor = 1
                Case Else
                    BandFactor = 1
                    WksUsed = 1
                    PayFactor = 1
            End Select

            'push the pay to date variable into the pay total this year
            CFPayTD = BFPayTD + PayTP
            CFTaxPaid = BFTaxPaid
            'Convert the pay for the period to a double and put into wholeperiodpay
            WholePeriodPay = PayTP

            ' NoPeriods2 is 3 only for a split period; otherwise the body runs once. Many branches
            ' leave early with Exit For, which skips only the rest of this inner loop, not the
            ' cap, rebate and split copying after it.
            For Pass2 = 1 To NoPeriods2
                If MaxWks = -1 Then
                    If Pass2 = 1 Then
                        'first part of the split period
                        PayTP = AlignBy
                        CFPayTD = BFPayTD + PayTP
                        PayWks = FirstWeeks
                        ' The first part is worked at week 52, the last week the bands cover.
                        ' TempSplit is cleared here and later receives the first part's band
                        ' split.
                        WksUsed = 52
                        For X = 0 To 4
                            TempSplit(X) = 0
                        Next X
                    ElseIf Pass2 = 2 Then
                        'second part of the split period, the first part's results are kept
                        WksUsed = SecondWksUsed
                        PayTP = SecondPay
                        CFPayTD = BFPayTD + PayTP
                        PayWks = SecondWeeks

                        ' The first part's results are saved in the tp...2 variables and TempSplit
                        ' before the second part overwrites the shared variables. The second part
                        ' then runs non-cumulatively over the period's own weeks.
                        tpTDbal2 = CFPayTD
                        tpFreepayTD2 = FreePayTD
                        tpFreepay2 = AddPayTD
                        tpTaxabletp2 = taxabletp
                        tpTaxDueTD2 = TaxDueTD
                        tpKTaxDue2 = KTaxDue
                        tpKreglimit2 = KRegLimit
                        tpTaxTP2 = TaxTP
                        tpCFKTax2 = CFKTax
                        tpCFtaxPaid2 = CFTaxPaid
                        For X = 0 To 4
                            TempSplit(X) = TaxSplit(X)
                        Next X
                        Select Case Period
                            Case "W"
                                StoreWks = 1
                            Case "2"
                                StoreWks = 2
                            Case "4"
                                StoreWks = 4
                        End Select
                        NCret = -1
                    ElseIf Pass2 = 3 Then
                        'add both parts together
                        FreePayTD = FreePayTD + tpFreepayTD2
                        AddPayTD = AddPayTD + tpFreepay2
                        taxabletp = taxabletp + tpTaxabletp2
                        TaxDueTD = TaxDueTD + tpTaxDueTD2
                        KTaxDue = KTaxDue + tpKTaxDue2
                        KRegLimit = KRegLimit + tpKreglimit2
                        TaxTP = TaxTP + tpTaxTP2
                        CFKTax = CFKTax + tpCFKTax2
                        CFTaxPaid = CFTaxPaid + tpCFtaxPaid2
                        ' CFPayTD is set back to the whole payment plus the brought-forward pay,
                        ' because each part had set it from its own share.
                        CFPayTD = BFPayTD + WholePeriodPay
                        For X = 0 To 4
                            TaxSplit(X) = TaxSplit(X) + TempSplit(X)
                        Next X
                        Exit For
                    End If
                End If

                ' N codes charge no tax. Non-cumulative leaves TaxTP at 0, while cumulative
                ' refunds all tax paid so far as a negative TaxTP and clears CFTaxPaid.
                If Left$(sEmergCode, 1) = "N" Then
                    If NCret = -1 Then
                        TaxTP = 0
                    Else
                        TaxTP = 0 - BFTaxPaid
                        CFTaxPaid = 0
                    End If
                    Exit For
                ElseIf Left$(sEmergCode, 1) = "B" Then
                    ' BR codes tax pay at the rate at Gpointer with no free pay. Non-cumulative
                    ' uses this period's pay in whole pounds, and cumulative uses the year's pay
                    ' plus benefits, charging the difference from tax already paid.
                    If NCret = -1 Then
                        taxabletp = PayTP + TaxableBenefitTP
                        FirstPay = Int(PayTP)
                        TaxTP = FirstPay * TaxRate(Gpointer) / 100
                        ' The tiny addition before cutting to pence guards against a binary
                        ' fraction just under a whole penny. 1234 at 20 gives 246.8, and 246.8001
                        ' becomes 24680.01 hundredths, which is cut to 246.80.
                        TaxTP = TaxTP + 0.0001
                        TaxTP = Int(TaxTP * 100) / 100
                        CFTaxPaid = BFTaxPaid + TaxTP
                    Else
                        ' For example, year-to-date pay of 5000.75 with no benefits gives FirstPay
                        ' 5000 and TaxDueTD 1000.00 at 20. With 800 already paid, TaxTP is 200.00.
                        taxabletp = CFPayTD + BFTaxableBenefit + TaxableBenefitTP
                        FirstPay = Int(taxabletp)
                        TaxDueTD = FirstPay * TaxRate(Gpointer) / 100
                        TaxDueTD = TaxDueTD + 0.0001
                        TaxDueTD = Int(TaxDueTD * 100) / 100
                        CFTaxPaid = TaxDueTD
                        TaxTP = CFTaxPaid - BFTaxPaid
                    End If
                    ' TaxSplit records BR tax in the basic-rate slot: this period's tax when
                    ' non-cumulative, and the year's tax due when cumulative.
                    If NCret = -1 Then TaxSplit(Gpointer) = TaxTP Else TaxSplit(Gpointer) = TaxDueTD
                    Exit For
                ElseIf Left$(sEmergCode, 1) = "D" Then
                    ' D codes tax all pay at the rate one place above Gpointer plus the digit
                    ' after D. With Gpointer 1, D0 uses TaxRate(2) and D1 uses TaxRate(3), which
                    ' are 40 and 45 for TaxYear 2017. For TaxYear 2008 and earlier only the
                    ' non-cumulative basis runs, and a message is set.
                    If TaxYear > 2008 Then
                        If NCret = -1 Then
                            taxabletp = PayTP + TaxableBenefitTP
                            FirstPay = Int(PayTP)
                            TaxTP = FirstPay * TaxRate(Gpointer + 1 + Val(Mid$(sEmergCode, 2, 1))) / 100
                            TaxTP = TaxTP + 0.0001
                            TaxTP = Int(TaxTP * 100) / 100
                            CFTaxPaid = BFTaxPaid + TaxTP
                        Else
                            taxabletp = CFPayTD + BFTaxableBenefit + TaxableBenefitTP
                            ' On the cumulative basis, no taxable pay to date refunds all tax paid
                            ' and ends the inner pass.
                            If taxabletp <= 0 Then
                                taxabletp = 0
                                TaxTP = -BFTaxPaid
                                CFTaxPaid = 0
                                Exit For
                            End If
                            FirstPay = Int(taxabletp)
                            TaxDueTD = FirstPay * TaxRate(Gpointer + 1 + Val(Mid$(sEmergCode, 2, 1))) / 100
                            TaxDueTD = TaxDueTD + 0.0001
                            TaxDueTD = Int(TaxDueTD * 100) / 100
                            CFTaxPaid = TaxDueTD
                            TaxTP = CFTaxPaid - BFTaxPaid
                        End If
                        TaxSplit(Gpointer + Val(Mid$(sEmergCode, 2, 1)) + 1) = TaxDueTD
                        Exit For
                    Else
                        mvarMessage = "Inland Revenue rules state that a D0 code can only be used on a WK1 or MTH1 basis. Therefore a P45 should not include a value for a D0 code."

                        taxabletp = PayTP + TaxableBenefitTP
                        FirstPay = Int(PayTP)
                        TaxTP = FirstPay * TaxRate(Gpointer + Val(Mid$(sEmergCode, 2, 1)) + 1) / 100
                        TaxTP = TaxTP + 0.0001
                        TaxTP = Int(TaxTP * 100) / 100
                        CFTaxPaid = BFTaxPaid + TaxTP
                        TaxSplit(Gpointer + Val(Mid$(sEmergCode, 2, 1)) + 1) = TaxTP
                        Exit For
                    End If
                ElseIf sEmergCode = "CT" Then
                    ' CT and CTI charge a flat SCRate or SCIRate on this period's pay in pence
                    ' rather than whole pounds, so pay of 1000.50 at 20 gives 200.10. Both run
                    ' only non-cumulatively.
                    taxabletp = PayTP + TaxableBenefitTP
                    TaxTP = PayTP * SCRate / 100
                    TaxTP = TaxTP + 0.0001
                    TaxTP = Int(TaxTP * 100) / 100
                    CFTaxPaid = BFTaxPaid + TaxTP
                    TaxSplit(Gpointer) = TaxTP
                    Exit For
                ElseIf sEmergCode = "CTI" Then
                    taxabletp = PayTP + TaxableBenefitTP
                    TaxTP = PayTP * SCIRate / 100
                    TaxTP = TaxTP + 0.0001
                    TaxTP = Int(TaxTP * 100) / 100
                    CFTaxPaid = BFTaxPaid + TaxTP
                    TaxSplit(Gpointer) = TaxTP
                    Exit For
                ElseIf sEmergCode = "CT0" Or sEmergCode = "LTD" Then
                    TaxTP = 0
                    Exit For
                ElseIf Left$(sEmergCode, 1) <> "K" Then
                    If Val(Left$(sEmergCode, Len(sEmergCode) - 1)) = 0 Then
                        dblFreePay = 0
                    Else
                        ' N is split into whole 500s above the first and a remainder of 1 to 500,
                        ' so 1150 gives 2 and 150, and 500 gives 0 and 500. Each 500 is worth 5000
                        ' divided by BandFactor, and the remainder is worth N times 10 plus 9;
                        ' both are cut to pence after adding 0.0099. For 1150L, weekly gives 2 x
                        ' 96.16 + 29.02 = 221.34 and monthly gives 2 x 416.67 + 125.75 = 959.09.
                        mTPLowHigh = Int(Fix(Val(Left$(sEmergCode, Len(sEmergCode) - 1)) - 1) / 500)
                        TPLowHigh = Val(Left$(sEmergCode, Len(sEmergCode) - 1)) - mTPLowHigh * 500
                        dblFreePay = mTPLowHigh * (Fix((5000 / BandFactor + 0.0099) * 100) / 100) + Fix(((TPLowHigh * 10 + 9) / BandFactor + 0.0099) * 100) / 100
                    End If
                Else
                    If Val(Right$(sEmergCode, Len(sEmergCode) - 1)) = 0 Then
                        dblAddPay = 0
                    Else
                        ' K codes use the same arithmetic on the number after the K, but the
                        ' result is extra pay added to taxable pay. Monthly K475 gives 0 lots of
                        ' 500 and 4759 / 12 = 396.59.
                        mTPLowHigh = Int(Fix(Val(Right$(sEmergCode, Len(sEmergCode) - 1)) - 1) / 500)
                        TPLowHigh = Val(Right$(sEmergCode, Len(sEmergCode) - 1)) - mTPLowHigh * 500
                        dblAddPay = mTPLowHigh * (Fix((5000 / BandFactor + 0.0099) * 100) / 100) + Fix(((TPLowHigh * 10 + 9) / BandFactor + 0.0099) * 100) / 100
                    End If
                End If

                'NCret = -1 if non-cumulative
                If NCret = -1 Then
                    ' Non-cumulative with no pay leaves this inner pass with no tax worked. Annual
                    ' pay takes the full year's allowance once.
                    If PayTP = 0 Then Exit For
                    If Period = "A" Then
                        FreePayTD = dblFreePay
                        AddPayTD = dblAddPay
                        taxabletp = PayTP + TaxableBenefitTP
                        Passes = 1
                    Else
                        ' In a split period, or a single-period payment past week 52, the
                        ' allowance covers all the payment's weeks. Otherwise pay is cut to one
                        ' period's share: fortnightly PayWks 4 and pay 1000 give 500 with two
                        ' weeks' allowance, and the tax is multiplied by Passes, 2, further down.
                        If MaxWks = -1 Then
                            taxabletp = PayTP + TaxableBenefitTP
                            FreePayTD = dblFreePay * PayWks
                            AddPayTD = dblAddPay * PayWks
                            Passes = PayWks
                            WksUsed = PayWks
                        Else
                            taxabletp = PayTP / (PayWks / PayFactor) + TaxableBenefitTP
                            FreePayTD = dblFreePay * PayFactor
                            AddPayTD = dblAddPay * PayFactor
                            Passes = PayWks / PayFactor
                            WksUsed = PayFactor
                        End If
                    End If
                    taxabletp = taxabletp - FreePayTD + AddPayTD
                    If taxabletp <= 0 Then
                        taxabletp = 0
                        Exit For
                    End If
                Else
                    ' The cumulative allowance or extra pay is multiplied by the period number and
                    ' set against year-to-date pay and benefits. Month 3 with 1150L gives 959.09 x
                    ' 3 = 2877.27, so pay to date of 9000 leaves 6122.73. With CFPayTD 0,
                    ' taxabletp keeps its earlier value, which starts at 0.
                    If CFPayTD <> 0 Then
                        FreePayTD = dblFreePay * WksUsed
                        AddPayTD = dblAddPay * WksUsed
                        taxabletp = CFPayTD - FreePayTD + AddPayTD + BFTaxableBenefit + TaxableBenefitTP
                    End If
                    If taxabletp <= 0 Then
                        taxabletp = 0
                        TaxTP = -BFTaxPaid
                        CFTaxPaid = 0
                        Exit For
                    End If
                End If

                'now do tax calculation for a type L..Y code
                If TaxBand(0) > 0 Then
                    ' Band2 holds the pay limit of each band for the periods used: the sum of the
                    ' widths up to that band, times WksUsed, over BandFactor, passed through
                    ' Truncate with 4. For TaxYear 2017 month 3 these are 33500 x 3 / 12 = 8375
                    ' and 150000 x 3 / 12 = 37500. A band of width 0 keeps the 0 from ReDim.
                    Band2(0) = (TaxBand(0) * WksUsed) / BandFactor
                    Band2(0) = Truncate(Band2(0), 4)
                End If
                If TaxBand(1) > 0 Then
                    Band2(1) = ((TaxBand(0) + TaxBand(1)) * WksUsed) / BandFactor
                    Band2(1) = Truncate(Band2(1), 4)
                End If
                If TaxBand(2) > 0 Then
                    Band2(2) = ((TaxBand(0) + TaxBand(1) + TaxBand(2)) * WksUsed) / BandFactor
                    Band2(2) = Truncate(Band2(2), 4)
                End If
                If TaxBand(3) > 0 Then
                    Band2(3) = ((TaxBand(0) + TaxBand(1) + TaxBand(2) + TaxBand(3)) * WksUsed) / BandFactor
                    Band2(3) = Truncate(Band2(3), 4)
                End If
                ' TempBand rounds each limit up to whole pounds. It is used only to find the band
                ' reached.
                For X = 0 To 3
                    If Band2(X) = Fix(Band2(X)) Then
                        TempBand(X) = Band2(X)
                    Else
                        TempBand(X) = Fix(Band2(X) + 1)
                    End If
                Next X

                ' Bvalue is the yearly tax at the top of each band: each width times its rate,
                ' added up. Band scales it to WksUsed periods and cuts it to four decimals by
                ' dropping the fraction of the value times 10000. For month 3 of 2017, Bvalue(1)
                ' 6700 gives Band(1) 1675, and Bvalue(2) 53300 gives Band(2) 13325.
                TempBand2(0) = TaxBand(0) * TaxRate(0) / 100
                TempBand2(1) = TaxBand(1) * TaxRate(1) / 100
                TempBand2(2) = TaxBand(2) * TaxRate(2) / 100
                TempBand2(3) = TaxBand(3) * TaxRate(3) / 100
                Bvalue(0) = TempBand2(0)
                Bvalue(1) = TempBand2(0) + TempBand2(1)
                Bvalue(2) = TempBand2(0) + TempBand2(1) + TempBand2(2)
                Bvalue(3) = TempBand2(0) + TempBand2(1) + TempBand2(2) + TempBand2(3)

                If TaxBand(0) > 0 Then
                    Band(0) = Bvalue(0) * WksUsed
                    Band(0) = Band(0) / BandFactor
                    BandFactor2 = Band(0) * 10000
                    If InStr(1, CStr(BandFactor2), ".") > 0 Then
                        Band(0) = Int(BandFactor2)
                    Else
                        Band(0) = BandFactor2
                    End If
                    Band(0) = Band(0) / 10000
                End If
                If TaxBand(1) > 0 Then
                    Band(1) = Bvalue(1) * WksUsed
                    Band(1) = Band(1) / BandFactor
                    BandFactor2 = Band(1) * 10000
                    If InStr(1, CStr(BandFactor2), ".") > 0 Then
                        Band(1) = Int(BandFactor2)
                    Else
                        Band(1) = BandFactor2
                    End If
                    Band(1) = Band(1) / 10000
                End If
                If TaxBand(2) > 0 Then
                    Band(2) = Bvalue(2) * WksUsed
                    Band(2) = Band(2) / BandFactor
                    BandFactor2 = Band(2) * 10000
                    If InStr(1, CStr(BandFactor2), ".") > 0 Then
                        Band(2) = Int(BandFactor2)
                    Else
                        Band(2) = BandFactor2
                    End If
                    Band(2) = Band(2) / 10000
                End If
                If TaxBand(3) > 0 Then
                    Band(3) = Bvalue(3) * WksUsed
                    Band(3) = Band(3) / BandFactor
                    BandFactor2 = Band(3) * 10000
                    If InStr(1, CStr(BandFactor2), ".") > 0 Then
                        Band(3) = Int(BandFactor2)
                    Else
                        Band(3) = BandFactor2
                    End If
                    Band(3) = Band(3) / 10000
                End If

                'find the highest band the taxable pay reaches
                NCretcount = -1
                ' And binds tighter than Or, so a band is chosen when its rounded limit is 0
                ' beyond the first band, or when the limit covers taxable pay. 6122.73 stops at
                ' band 1 with limit 8375, and 40000 passes 37500 and stops at band 3, whose limit
                ' is 0.
                For X = 0 To 3
                    If TempBand(X) = 0 And X <> 0 Or taxabletp <= TempBand(X) Then
                        NCretcount = X
                        Exit For
                    End If
                Next X
                If NCretcount = -1 Then
                    NCretcount = 4
                End If

                ' The tax is the rate of the band reached, applied to whole pounds above the
                ' previous limit, plus the tax at that limit. This gives 6122 x 20% = 1224.40 with
                ' Band(0) 0, and (40000 - 37500) x 45% + 13325 = 14450.
                Select Case NCretcount
                    Case 0
                        TotalTax = Fix(taxabletp)
                        TotalTax = TotalTax * TaxRate(0)
                        TotalTax = TotalTax / 100
                    Case 1
                        TotalTax = Fix(taxabletp)
                        TotalTax = TotalTax - Band2(0)
                        TotalTax = TotalTax * TaxRate(1)
                        TotalTax = TotalTax / 100
                        TotalTax = TotalTax + Band(0)
                    Case 2
                        TotalTax = Fix(taxabletp)
                        TotalTax = TotalTax - Band2(1)
                        TotalTax = TotalTax * TaxRate(2)
                        TotalTax = TotalTax / 100
                        TotalTax = TotalTax + Band(1)
                    Case 3
                        TotalTax = Fix(taxabletp)
                        TotalTax = TotalTax - Band2(2)
                        TotalTax = TotalTax * TaxRate(3)
                        TotalTax = TotalTax / 100
                        TotalTax = TotalTax + Band(2)
                    Case 4
                        TotalTax = Fix(taxabletp)
                        TotalTax = TotalTax - Band2(3)
                        TotalTax = TotalTax * TaxRate(4)
                        TotalTax = TotalTax / 100
                        TotalTax = TotalTax + Band(3)
                End Select

                ' The total is cut to whole pence. For a non-cumulative payment that is not split,
                ' it is then multiplied by the number of periods the payment covers.
                TotalTax = TotalTax * 100
                DvalueTD = TotalTax
                If InStr(1, CStr(DvalueTD), ".") > 0 Then
                    TotalTax = Fix(DvalueTD)
                Else
                    TotalTax = DvalueTD
                End If
                TotalTax = TotalTax / 100
                If NCret = -1 And MaxWks = 0 Then TotalTax = TotalTax * Passes
                ' TaxSplit gets the tax in each band up to the one reached, so 14450 splits into
                ' 0, 1675, 11650 and 1125.
                Select Case NCretcount
                    Case 0
                        TaxSplit(0) = TotalTax
                    Case 1
                        TaxSplit(0) = Band(0)
                        TaxSplit(1) = TotalTax - Band(0)
                    Case 2
                        TaxSplit(0) = Band(0)
                        TaxSplit(1) = Band(1) - Band(0)
                        TaxSplit(2) = TotalTax - Band(1)
                    Case 3
                        TaxSplit(0) = Band(0)
                        TaxSplit(1) = Band(1) - Band(0)
                        TaxSplit(2) = Band(2) - Band(1)
                        TaxSplit(3) = TotalTax - Band(2)
                    Case 4
                        TaxSplit(0) = Band(0)
                        TaxSplit(1) = Band(1) - Band(0)
                        TaxSplit(2) = Band(2) - Band(1)
                        TaxSplit(3) = Band(3) - Band(2)
                        TaxSplit(4) = TotalTax - Band(3)
                End Select
                TaxTP = TotalTax
                ' For non-K codes on the cumulative basis, the result is the year's tax due, and
                ' this period's tax is what remains after tax paid. 1224.40 due less 800 paid
                ' gives 424.40, and a negative result is a refund.
                If Left$(sEmergCode, 1) <> "K" Then
                    If NCret = 0 Then
                        TaxDueTD = TotalTax
                        TaxTP = TotalTax - BFTaxPaid
                    End If
                    CFTaxPaid = BFTaxPaid + TaxTP
                Else
                    ' K codes are capped at MaxRate percent of this period's pay, cut to pence, so
                    ' pay of 1000 at 50 gives 500. Cumulative tax above the cap goes forward in
                    ' CFKTax, so 620 due gives TaxTP 500 and CFKTax 120. With no pay, any positive
                    ' tax is all carried forward.
                    If PayTP < 0 Then
                        KRegLimit = 0
                    Else
                        KRegLimit = Fix(PayTP * MaxRate / 100 * 100) / 100
                    End If
                    'NCret = -1 if non-cumulative
                    If NCret = -1 Then
                        KTaxDue = TotalTax
                        If KTaxDue < KRegLimit Then
                            TaxTP = KTaxDue
                        Else
                            TaxTP = KRegLimit
                        End If
                        CFTaxPaid = BFTaxPaid + TaxTP
                    Else
                        TaxDueTD = TotalTax
                        KTaxDue = TaxDueTD - BFTaxPaid
                        If KTaxDue < KRegLimit Then
                            TaxTP = KTaxDue
                        Else
                            TaxTP = KRegLimit
                            CFKTax = KTaxDue - KRegLimit
                        End If
                        If PayTP = 0 And TaxTP > 0 Then
                            CFKTax = TaxTP
                            TaxTP = 0
                        End If
                        CFTaxPaid = BFTaxPaid + TaxTP
                    End If
                End If
            Next Pass2
            If NoPeriods2 = 3 Then
                ' The split period's whole pay, weeks and cumulative basis are put back for the
                ' cap below and for any later pass.
                PayTP = WholePeriodPay
                WksUsed = SecondWksUsed
                StoreWks = FirstWeeks + SecondWeeks
                NCret = 0
            End If

            ' From TaxYear 2015 the MaxRate cap also applies to every non-K code, including BR, D
            ' and flat-rate codes. It is measured on this period's pay, or on year-to-date pay
            ' when this period's pay is 0. On the cumulative basis the excess goes to CFKTax.
            If TaxYear >= 2015 Then
                If Left$(sEmergCode, 1) <> "K" Then
                    If PayTP < 0 Then
                        KRegLimit = 0
                    Else
                        If PayTP = 0 Then
                            KRegLimit = Fix(CFPayTD * MaxRate / 100 * 100) / 100
                        Else
                            KRegLimit = Fix(PayTP * MaxRate / 100 * 100) / 100
                        End If
                    End If
                    'NCret = -1 if non-cumulative
                    If NCret = -1 Then
                        KTaxDue = TaxTP
                        If KTaxDue < KRegLimit Then
                            TaxTP = KTaxDue
                        Else
                            TaxTP = KRegLimit
                        End If
                        CFTaxPaid = BFTaxPaid + TaxTP
                    Else
                        KTaxDue = TaxTP
                        If KTaxDue < KRegLimit Then
                            TaxTP = KTaxDue
                        Else
                            TaxTP = KRegLimit
                            CFKTax = KTaxDue - KRegLimit
                        End If
                        If PayTP = 0 And TaxTP > 0 Then
                            CFKTax = TaxTP
                            TaxTP = 0
                        End If
                        CFTaxPaid = BFTaxPaid + TaxTP
                    End If
                End If
            End If

            ' A refund is held back when ZeroRebate is nonzero. TaxTP -25 gives RebateHeld 25,
            ' TaxTP 0 and a CFTaxPaid 25 higher.
            If TaxTP < 0 Then
                If ZeroRebate = 0 Then
                Else
                    RebateHeld = -TaxTP
                    CFTaxPaid = CFTaxPaid - TaxTP
                    TaxTP = 0
                End If
            End If
            ' ScotTax is -1 or 0, so the And is nonzero only for a Scottish code from TaxYear
            ' 2016. Pass 1 totals go to the SRIT fields and pass 2 totals to the RestOfUK fields,
            ' each less BFTaxPaid for the period figure. Pass 3, or the only pass, fills
            ' mdecTaxSplit and leaves the main results.
            If ScotTax And TaxYear >= 2016 Then
                If Pass = 1 Then
                    SRITTaxTD = TaxSplit(0) + TaxSplit(1) + TaxSplit(2) + TaxSplit(3) + TaxSplit(4) + TaxSplit(5)
                    SRITTaxTP = SRITTaxTD - BFTaxPaid
                    Array.Copy(TaxSplit, mdecSRITTaxSplit, TaxSplit.Length)
                ElseIf Pass = 2 Then
                    RestOfUKTaxTD = TaxSplit(0) + TaxSplit(1) + TaxSplit(2) + TaxSplit(3) + TaxSplit(4) + TaxSplit(5)
                    RestOfUKTaxTP = RestOfUKTaxTD - BFTaxPaid
                    Array.Copy(TaxSplit, mdecRestOfUKTaxSplit, TaxSplit.Length)
                ElseIf Pass = 3 Then
                    Array.Copy(TaxSplit, mdecTaxSplit, TaxSplit.Length)
                End If
            Else
                Array.Copy(TaxSplit, mdecTaxSplit, TaxSplit.Length)
            End If
            ' TaxPayTD takes the taxable pay from the last calculation, and PayWks returns to the
            ' caller's value at the end of each pass.
            TaxPayTD = taxabletp
            PAYErr = 0
            PayWks = Passing
        Next Pass

        'take the carried forward K tax off the highest band used
        If CFKTax > 0 Then
            ' NCretcount keeps the band found by the last band search, or 0 if none ran. The
            ' carried K tax comes off that band's share only if the share is positive, and the
            ' split is then copied out again.
            Select Case NCretcount
                Case 0
                    If TaxSplit(0) > 0 Then
                        TaxSplit(0) = TaxSplit(0) - CFKTax
                    End If
                Case 1
                    If TaxSplit(1) > 0 Then
                        TaxSplit(1) = TaxSplit(1) - CFKTax
                    End If
                Case 2
                    If TaxSplit(2) > 0 Then
                        TaxSplit(2) = TaxSplit(2) - CFKTax
                    End If
                Case 3
                    If TaxSplit(3) > 0 Then
                        TaxSplit(3) = TaxSplit(3) - CFKTax
                    End If
                Case 4
                    If TaxSplit(4) > 0 Then
                        TaxSplit(4) = TaxSplit(4) - CFKTax
                    End If
            End Select
            Array.Copy(TaxSplit, mdecTaxSplit, TaxSplit.Length)
        End If

        ' When K tax is carried forward, this period's benefit is left out of the benefit carried
        ' forward and TaxableBenefitTP is cleared. PAYErr 62 reports this after an otherwise
        ' finished calculation.
        If CFKTax > 0 And TaxableBenefitTP > 0 Then
            CFTaxableBenefit = BFTaxableBenefit
            TaxableBenefitTP = 0
            PAYErr = 62
        End If
        Exit Sub

ErrHand:
        ' Any runtime error in the method, including one raised inside REGCHECK or Array.Copy,
        ' lands here and leaves PAYErr 99. The outputs stay as far as the calculation had got.
        PAYErr = 99
    End Sub

End Class
