Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub HolidayCredit_AJanuaryAnniversaryIsWarnedOfInLateDecember()
        ' Joined 05/01/2010, holiday credit on, paid 28/12/2017: the holiday year ends 05/01/2018.
        gobjGlobalData.CurrentEmployee.JoinDate = #1/5/2010#
        gobjGlobalData.CurrentEmployee.HolidayGPPer = 10
        ' As in bureau bulk pay, the warning is given without a message box.
        gobjGlobalData.BureauBulkPay = True
        ' The pay is read from the first open frmMain, which an earlier test may have left.
        Dim frmCompanies As frmMain = DirectCast(Application.OpenForms("frmMain"), frmMain)
        Dim blnOpened As Boolean = frmCompanies Is Nothing
        If blnOpened Then
            frmCompanies = New frmMain
            frmCompanies.Show()
        End If
        Dim objPay As VELRERIX.clsPay = frmCompanies.Pay
        Try
            frmCompanies.Pay = New VELRERIX.clsPay
            frmCompanies.Pay.PayDate = #12/28/2017#
            Assert.True(CheckHolCredAnniversary())
        Finally
            frmCompanies.Pay = objPay
            If blnOpened Then frmCompanies.Dispose()
        End Try
    End Sub

End Class
