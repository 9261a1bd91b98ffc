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

    <Fact>
    Public Sub EmployeeAbsence_PaternityPayStoresTheLowerEarningsLimitOfTheQualifyingWeek()
        ' Baby due Thursday 1 June 2017: the qualifying week ends on Saturday 18 February 2017, in
        ' 2016-17, whose weekly lower earnings limit is 112.00 (2017-18's is 113.00).
        Dim frmAbsence As New frmEmployeeAbsence
        frmAbsence.dtpExpectedDate.Value = #6/1/2017#
        ' The picker gives its date as text once it has a window, as it has on screen.
        Assert.NotEqual(IntPtr.Zero, frmAbsence.dtpExpectedDate.Handle)
        frmAbsence.StatutoryAdvanced = New BRASAVEL.clsStatutoryAdvanced
        Dim rdrSPP As DORVAVO.Datasets.Standard.dstEmployeeSPP.tblEmployeeSPPRow = New DORVAVO.Datasets.Standard.dstEmployeeSPP().tblEmployeeSPP.NewtblEmployeeSPPRow()

        Run(frmAbsence, "CopyControlsToEmployeePaternityPay", rdrSPP, False)

        Assert.Equal(112.0, rdrSPP.dblLEL)
        frmAbsence.Dispose()
    End Sub

End Class
