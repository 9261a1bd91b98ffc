Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' The payslip e-mail password that one screen sets for every employee of the company.
''' </summary>
Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub EmpEmailPassword_APasswordTypedAndDeletedAgainLeavesSetOff()
        Dim frmPassword As New frmEmpEmailPassword
        Try
            frmPassword.txtPassword.Text = "a"
            Run(frmPassword, "txtPassword_KeyUp", frmPassword.txtPassword, New KeyEventArgs(Keys.A))
            frmPassword.txtPassword.Text = ""
            Run(frmPassword, "txtPassword_KeyUp", frmPassword.txtPassword, New KeyEventArgs(Keys.Back))

            Assert.False(frmPassword.cmdSetPassword.Enabled)
        Finally
            frmPassword.Dispose()
        End Try
    End Sub

End Class
