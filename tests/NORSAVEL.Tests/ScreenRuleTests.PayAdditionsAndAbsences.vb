Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub PayAdditions_TickingSSPDaysWithBothDayBoxesBlankPaysNoSSP()
        gobjGlobalData.TaxYear = "2017-2018"
        Dim frmPay As New frmPayAdditionDeductions
        frmPay.txtSSPValue.Text = ""
        frmPay.txtQualifyingDays.Text = ""

        ' Ticking Days works the SSP out again: with no days there is nothing to pay.
        frmPay.chkDays.CheckState = CheckState.Checked

        Assert.Equal("0.00", frmPay.txtSSPPaid.Text)
        frmPay.Dispose()
    End Sub

    <Fact>
    Public Sub PayAdditions_SSPBeforeAprilWithWaitingDaysIgnoredPaysEveryQualifyingDay()
        ' The tax year 2017/2018: sick Monday 27 to Friday 31 March 2017 (last year's rate, 88.45 a
        ' week), Monday to Friday qualifying, 1 waiting day already served elsewhere.
        gobjGlobalData.TaxYear = "2017-2018"
        NORSAVEL.My.MyProject.Forms.frmMDI.cboTaxYear.Text = "2017/2018"
        Dim frmPay As New frmPayAdditionDeductions
        frmPay.ModificationModeAbsence = VELRERIX.modEnums.qgModificationModeEnum.qgModificationModeInsert
        Dim objSick As New VELRERIX.clsPaySick With {.SickStartDate = #3/27/2017#, .SickEndDate = #3/31/2017#, .QualifyingDays = 62}

        ' With the waiting days ignored all five days are paid: 5 x 88.45 / 5.
        Assert.Equal(88.45, frmPay.CalculateSSPDue(objSick, 0, 1, 0, False, True), 2)
        frmPay.Dispose()
    End Sub

End Class
