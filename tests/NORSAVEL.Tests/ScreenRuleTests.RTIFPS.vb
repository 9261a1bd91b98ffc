Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub FPSPayment_StudentLoanRecoveredAbove9999FailsAndARefundPasses()
        ' The FPS period field; a refund is sent as a negative amount.
        Dim strMessage As String = ""
        Dim intCount As Integer = 0

        Assert.False(Validate_RTI_Field_WholeUnits_MonetoryType(12000, strMessage, intCount, False, Nothing, "Payment - StudentLoanRecovered"))
        Assert.Equal("Payment - StudentLoanRecovered must be between 0.00 and 9999.00", strMessage)
        Assert.True(Validate_RTI_Field_WholeUnits_MonetoryType(-50, strMessage, intCount, False, Nothing, "Payment - StudentLoanRecovered"))
        Assert.Equal(1, intCount)
    End Sub

End Class
