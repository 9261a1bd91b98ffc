Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' The company screen's own rules as a user meets them while filling it in: the postponement
''' window, the GL code format list, the BACS boxes, and the brought-forward amounts.
''' </summary>
Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub Company_ADelayAssessmentDateExactlyThreeMonthsAfterTheStagingDateIsAccepted()
        Using frmCo As New frmCompany
            frmCo.mecStagingDate.Text = "01/10/2017"
            frmCo.mecDelayAssessmentDate.Text = "01/01/2018"

            ' The box shows the day after the last postponed day, so three months on is the latest
            ' date it takes (the staging-date check takes it too).
            Assert.True(CBool(Run(frmCo, "ValidateControl", "mecDelayAssessmentDate")))
        End Using
    End Sub

    <Fact>
    Public Sub Company_MoveDownWithNoSegmentSelectedLeavesTheGLCodeFormatAlone()
        Using frmCo As New frmCompany
            frmCo.lstGLCodeFormat.Items.AddRange({"Company", "Division", "Department"})
            frmCo.lstGLCodeFormat.SelectedIndex = -1

            Run(frmCo, "cmdMoveDown_Click", frmCo.cmdMoveDown, EventArgs.Empty)

            Assert.Equal({"Company", "Division", "Department"}, frmCo.lstGLCodeFormat.Items.Cast(Of Object).Select(Function(o) CStr(o)))
        End Using
    End Sub

    <Fact>
    Public Sub Company_NorthernBankKeepsAnEightCharacterCustomerNumber()
        Using frmCo As New frmCompany
            frmCo.txtAutopayCustomerNumber.Text = "12345678"
            frmCo.cboBACSFileFormat.Items.Add("Northern Bank")

            frmCo.cboBACSFileFormat.SelectedIndex = 0

            ' Northern Bank takes a customer number of up to 8 characters.
            Assert.Equal("12345678", frmCo.txtAutopayCustomerNumber.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CompanyBroughtForward_AValidEmploymentAllowancePassesTheCheck()
        Using frmBF As New frmCompanyBroughtForward
            frmBF.txtBFEmploymentAllowance.Text = "1500"

            ' Only a passed check lets the box be shown again as 1500.00.
            Assert.True(CBool(Run(frmBF, "ValidateControl", "txtBFEmploymentAllowance")))
        End Using
    End Sub

End Class
