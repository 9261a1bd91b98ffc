Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub PayCalculation_RemovingTheAEPensionKeepsTheMainPensionListedBeforeIt()
        Dim frmPay As New frmMain
        Dim colFunds As New VELRERIX.clsPayPensionFunds
        colFunds.Add("").MainPension = True
        colFunds.Add("").AEPension = True
        SetField(frmPay, "mcolPayPensionFunds", colFunds)

        Run(frmPay, "RemoveAEPayPension")

        Assert.Equal(1, colFunds.Count)
        Assert.True(colFunds.Item(1).MainPension)
        frmPay.Dispose()
    End Sub

    <Fact>
    Public Sub PayCalculation_DirectorsAdditionalNITakesOffOnlyThisPeriodsRefund()
        ' 10 refunded in earlier periods (already off the 200), 5 refunded now.
        Dim objPayNI As New VELRERIX.clsPayNI
        objPayNI.BFNIEE = 200
        objPayNI.NIEE = 50
        objPayNI.BFNIEeRefund = 10
        objPayNI.NIEeRefund = 5
        Dim frmPay As New frmMain

        Run(frmPay, "AssignBFNIForDirectorsAdditionalNICode", objPayNI, False)

        Assert.Equal(245.0, objPayNI.BFNIEE)
        Assert.Equal(15.0, objPayNI.BFNIEeRefund)
        frmPay.Dispose()
    End Sub

    <Fact>
    Public Sub PayCalculation_DirectorWithNoNIItemOnTheirOwnCodeStillGetsBroughtForwardFigures()
        With gobjGlobalData.CurrentEmployee
            .Director = True
            .ApplyDirectorNIRules = False
            .FKLUNICode = 7
            .ClearDirectorBFNI = True
        End With
        Dim colPayNIs As New VELRERIX.clsPayNIs
        colPayNIs.Add("").FKLUNICode = 1
        colPayNIs.Add("").FKLUNICode = 2
        Dim frmPay As New frmMain
        SetField(frmPay, "mObjPay", New VELRERIX.clsPay)
        SetField(frmPay, "mcolPayNIs", colPayNIs)

        Assert.True(CBool(Run(frmPay, "AssignBFValues", 0)))
        ' The figures went to the first NI item, whose one-shot clear request was met.
        Assert.False(gobjGlobalData.CurrentEmployee.ClearDirectorBFNI)
        frmPay.Dispose()
    End Sub

End Class
