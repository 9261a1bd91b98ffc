Imports System.Reflection
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub MainScreen_FourWeeklyTaxWeek12IsNotLoweredToPayWeek8()
        ' 4-weekly pay: tax week 12 with pay week 8 entered. The tax week is at or above the pay
        ' week, so it stays (the payslip date lookup after it needs the database: that error is
        ' passed on).
        gobjGlobalData.PayFrequency = VELRERIX.modEnums.qgPayFrequencyEnum.qgPayFrequency4Weekly
        Dim frmPay As New frmMain
        Try
            frmPay.txtTaxAtWM.Text = "12"
            frmPay.txtPayAtWM.Text = "8"
            Try
                Run(frmPay, "ValidateControl", "txtPayAtWM")
            Catch ex As TargetInvocationException
            End Try

            Assert.Equal("12", frmPay.txtTaxAtWM.Text)
        Finally
            frmPay.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub MainScreen_ClearingThePayOrTaxWeekBoxIsNoError()
        ' Weekly pay: the user clears the pay week box, then the tax week box, and leaves each.
        gobjGlobalData.PayFrequency = VELRERIX.modEnums.qgPayFrequencyEnum.qgPayFrequencyWeekly
        Dim frmPay As New frmMain
        Try
            frmPay.txtPayAtWM.Text = ""
            frmPay.txtTaxAtWM.Text = ""

            Assert.True(CBool(Run(frmPay, "ValidateControl", "txtPayAtWM")))
            Assert.True(CBool(Run(frmPay, "ValidateControl", "txtTaxAtWM")))
        Finally
            frmPay.Dispose()
        End Try
    End Sub

End Class
