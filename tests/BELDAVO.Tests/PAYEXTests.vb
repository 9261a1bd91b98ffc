Imports System.Windows.Forms
Imports BELDAVO
Imports Xunit

''' <summary>
''' The engine as its callers drive it, behind the licence check with the PIN left empty. On some
''' seconds REGCHECK then shows its "Unregistered version" box: the tests run under Xvfb, and the
''' handler below closes a modal box as soon as its message loop is idle, so no run waits on it.
''' Expected figures are worked by hand from the published thresholds and rates.
''' </summary>
Public Class PAYEXTests

    Shared Sub New()
        AddHandler Application.Idle,
            Sub(sender, e)
                For Each frmOpen As Form In Application.OpenForms
                    If frmOpen.Modal Then frmOpen.Close() : Exit For
                Next
            End Sub
    End Sub

    Private Shared Function NewPayee(intTaxYear As Short, strPayFreq As String, strTaxCode As String, decGross As Decimal, strNICode As String, strNICalc As String) As PAYEX
        Return New PAYEX With {.PIN = "", .TaxYear = intTaxYear, .PayFreq = strPayFreq, .TaxWM = 1, .TaxCode = strTaxCode,
                               .BasicPay = decGross, .NICode = strNICode, .NICalc = strNICalc}
    End Function

    <Fact>
    Public Sub MonthlyPAYE_2017_PensionTaxAndNI()
        ' Month 1, 1150L, £2,500. Pension: 5% of the pay less basic rate tax, 2,000.00 = 100.00.
        ' Tax: 2,400.00 - 959.09 free pay = 1,440 x 20% = 288.00.
        ' NI A: employee (2,500 - 680) x 12% = 218.40; employer (2,500 - 680) x 13.8% = 251.16.
        Dim objPAYE = NewPayee(2017, "M", "1150L", 2500D, "A", "E")
        objPAYE.Pens1Scheme = "B" : objPAYE.Pens1EeCont = 5 : objPAYE.PensPay = 2500D : objPAYE.EeGrossLessBasicRateTax1 = True
        objPAYE.PAYE()
        Assert.Equal(0, objPAYE.PAYErr)
        Assert.Equal(100D, objPAYE.EePens1)
        Assert.Equal(288D, objPAYE.TaxTP)
        Assert.Equal(218.4D, objPAYE.NIEE)
        Assert.Equal(251.16D, objPAYE.NIER)
        Assert.Equal(2500D - 100D - 288D - 218.4D, objPAYE.NetPay)
    End Sub

    <Fact>
    Public Sub Pension_MonthlyPayForAQuarterUnderTheQuarterlyThreshold()
        ' £1,000 paid monthly for a quarter (PensWks 3) is below the quarterly lower threshold of
        ' £1,469, so there are no qualifying earnings and no contribution.
        Dim objPAYE = NewPayee(2017, "M", "1150L", 1000D, "A", "E")
        objPAYE.PensWks = 3 : objPAYE.PensPay3 = 1000D : objPAYE.EECalcAELowerAndUpper3 = True : objPAYE.Pens3EeCont = 5
        objPAYE.Pension()
        Assert.Equal(0, objPAYE.PAYErr)
        Assert.Equal(0D, objPAYE.EePens3)
    End Sub

    <Fact>
    Public Sub NetToGross_ReliefAtSourceComesBack()
        ' Operation 1, relief at source pension 3 under the AE thresholds and a main pension on
        ' pay less basic rate tax: the passes after the pensions are reworked count towards the
        ' 100-pass limit, so the call returns.
        Dim objPAYE = NewPayee(2017, "M", "1150L", 0D, "A", "E")
        objPAYE.NetPayArrangementPens3 = PAYEX.qgPensionCalculationOperation.qgPensionCalculationOperationReliefAtSource
        objPAYE.ERCalcAELowerAndUpper3 = True : objPAYE.Pens3EeCont = 3
        objPAYE.Pens1Scheme = "B" : objPAYE.Pens1EeCont = 5 : objPAYE.EeGrossLessBasicRateTax1 = True
        objPAYE.TargetNetPay = 2000D
        Dim thdCalc As New Threading.Thread(Sub() objPAYE.NET2GROSS(False, "", 1)) With {.IsBackground = True}
        thdCalc.Start()
        Assert.True(thdCalc.Join(60000), "NET2GROSS did not return")
    End Sub

    <Fact>
    Public Sub WeeklyPAYE_2013_TableMethod()
        ' Week 1, 944L, £401. Tax: 401 - 181.72 free pay = 219 x 20% = 43.80.
        ' NI A from the weekly table (the middle of the £1 step, £401.50): employee (401.50 - 149)
        ' x 12% = 30.30; employer (401.50 - 148) x 13.8% = 34.98.
        Dim objPAYE = NewPayee(2013, "W", "944L", 401D, "A", "T")
        objPAYE.PAYE()
        Assert.Equal(0, objPAYE.PAYErr)
        Assert.Equal(43.8D, objPAYE.TaxTP)
        Assert.Equal(30.3D, objPAYE.NIEE)
        Assert.Equal(34.98D, objPAYE.NIER)
        Assert.Equal(401D - 43.8D - 30.3D, objPAYE.NetPay)
    End Sub

    <Fact>
    Public Sub Week1Basis_ScottishAndBRCodes()
        ' Month 1 basis, £2,500, PayWks left at 0. S1150L: each of the three Scottish passes works
        ' one month, 2,500 - 959.09 = 1,540 x 20% = 308.00. BR: 2,500 x 20% = 500.00, all of it
        ' in the basic rate band.
        Dim objPAYE = NewPayee(2017, "M", "S1150L", 2500D, "A", "E")
        objPAYE.TaxBasis = 1
        objPAYE.Tax()
        Assert.Equal(0, objPAYE.PAYErr)
        Assert.Equal(308D, objPAYE.TaxTP)

        objPAYE = NewPayee(2017, "M", "BR", 2500D, "A", "E")
        objPAYE.TaxBasis = 1
        objPAYE.Tax()
        Assert.Equal(500D, objPAYE.TaxTP)
        Assert.Equal(500D, objPAYE.TaxSplit(1))
    End Sub

    <Fact>
    Public Sub Week53_SplitPeriod_ScottishCode()
        ' Week 53, £600 for two weeks, £20,000 pay and £1,700 tax brought forward. The first week
        ' is taxed cumulatively as week 52: 20,300 - 11,509.68 = 8,790 x 20% = 1,758.00, less
        ' 1,700.00 paid = 58.00. The last week on a week-1 basis: 300 - 221.34 = 78 x 20% = 15.60.
        ' Every Scottish pass splits the whole £600.
        Dim objPAYE = NewPayee(2017, "W", "S1150L", 600D, "A", "E")
        objPAYE.TaxWM = 53 : objPAYE.PayWks = 2 : objPAYE.BFPayTD = 20000D : objPAYE.BFTaxPaid = 1700D
        objPAYE.Tax()
        Assert.Equal(0, objPAYE.PAYErr)
        Assert.Equal(73.6D, objPAYE.TaxTP)
        Assert.Equal(20600D, objPAYE.CFPayTD)
    End Sub

    <Fact>
    Public Sub ContractedOutNI_2013_Rebates()
        ' Monthly £3,000, letter D (contracted out, salary related), 2013/14.
        ' Employee (3,000 - 646) x 10.6% = 249.52, less rebate (646 - 473) x 1.4% = 2.42.
        ' Employer (3,000 - 641) x 10.4% = 245.34, less rebate (641 - 473) x 3.4% = 5.71: 239.63.
        Dim objPAYE = NewPayee(2013, "M", "944L", 3000D, "D", "E")
        objPAYE.NIContOut = 1
        objPAYE.NIC()
        Assert.Equal(0, objPAYE.PAYErr)
        Assert.Equal(249.52D, objPAYE.NIEE)
        Assert.Equal(2.42D, objPAYE.NIEeRebate)
        Assert.Equal(247.1D, objPAYE.NIEEPaid)
        Assert.Equal(239.63D, objPAYE.NIER - objPAYE.NIErRebate)
        ' Each side of that: no employer rebate from the secondary to the primary threshold.
        Assert.Equal(245.34D, objPAYE.NIER)
        Assert.Equal(5.71D, objPAYE.NIErRebate)
    End Sub

    <Fact>
    Public Sub COMP_TableEarningsCappedAtTheFrequencysUAP()
        ' 2011/12, table method, COMP 1.6% employee and 1.4% employer above the LEL, pay over the
        ' UAP. Weekly: (770 - 102) x 1.6% = 10.69 and x 1.4% = 9.35.
        Dim objPAYE = NewPayee(2011, "W", "747L", 800D, "A", "T")
        objPAYE.PensPay = 800D
        objPAYE.COMP()
        Assert.Equal(10.69D, objPAYE.EePens1)
        Assert.Equal(9.35D, objPAYE.ErPens1)

        ' Annual: (40,040 - 5,304) x 1.6% = 555.78 and x 1.4% = 486.30.
        objPAYE = NewPayee(2011, "A", "747L", 50000D, "A", "T")
        objPAYE.PensPay = 50000D
        objPAYE.COMP()
        Assert.Equal(555.78D, objPAYE.EePens1)
        Assert.Equal(486.3D, objPAYE.ErPens1)
    End Sub

    <Fact>
    Public Sub PAYE_RefusesLetterNotInUseThatYear()
        ' Contracting out ended in April 2016, so letter D no longer exists in 2017/18.
        Dim objPAYE = NewPayee(2017, "M", "1150L", 2500D, "D", "E")
        objPAYE.PAYE()
        Assert.Equal(32, objPAYE.PAYErr)
    End Sub

    <Fact>
    Public Sub RatesOnly_ReturnTheYearsBands()
        Dim objPAYE As New PAYEX With {.TaxYear = 2017, .PayFreq = "M", .PAYErr = 32767}
        objPAYE.Tax()
        Assert.Equal(0, objPAYE.PAYErr)
        Assert.Equal(33500, objPAYE.TaxBand(1))
        Assert.Equal(31500, objPAYE.STaxBand(1))
        Assert.Equal(40.0, objPAYE.TaxRate(2))

        ' NI: from 2015/16 the secondary threshold is above the primary one.
        objPAYE.TaxYear = 2015
        objPAYE.PAYErr = 32767
        objPAYE.NIC()
        Assert.Equal(0, objPAYE.PAYErr)
        Assert.True(objPAYE.NISecondaryThresholdGreaterThanPrimaryThreshold)
        Assert.Equal(486, objPAYE.NICBandM(0))
        Assert.Equal(815, objPAYE.NICBandW(7))
        Assert.Equal(13.8, objPAYE.NICRates(0, 27))
        objPAYE.TaxYear = 2013
        objPAYE.PAYErr = 32767
        objPAYE.NIC()
        Assert.False(objPAYE.NISecondaryThresholdGreaterThanPrimaryThreshold)
    End Sub

End Class
