Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' Employee Maintenance: clearing the additional pension fund, and the minus sign in the addition
''' amount box.
''' </summary>
Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub EmployeeChanges_ClearingTheAdditionalFundLeavesTheMainFund()
        Dim frmEmployee As New frmEmployeeChanges
        ' A main fund with scheme reference MAIN1 and an additional one with ADD1, both chosen.
        For intRow As Short = 0 To 1
            frmEmployee.cboFundName(intRow).Items.AddRange({"(None)", "Fund"})
            frmEmployee.cboFundName(intRow).SelectedIndex = 1
            frmEmployee.cboSchemeType(intRow).Items.AddRange({"(None)", "Scheme"})
            frmEmployee.cboSchemeType(intRow).SelectedIndex = 1
        Next
        frmEmployee.txtSchemeReference(0).Text = "MAIN1"
        frmEmployee.txtSchemeReference(1).Text = "ADD1"

        Run(frmEmployee, "ClearPensionFund", VELRERIX.modEnums.qgPensionFundType.qgPensionAdditional)

        Assert.Equal({"MAIN1", "Fund", ""}, {frmEmployee.txtSchemeReference(0).Text, frmEmployee.cboFundName(0).Text, frmEmployee.txtSchemeReference(1).Text})
        frmEmployee.Dispose()
    End Sub

    <Fact>
    Public Sub EmployeeChanges_AMinusTypedAfterDigitsIsRefusedAndTypingGoesOn()
        Dim frmEmployee As New frmEmployeeChanges
        frmEmployee.Show()
        frmEmployee.txtAdditionAmount.Text = "5"
        frmEmployee.txtAdditionAmount.SelectionStart = 1

        ' The minus after the 5 is refused (its box is closed); the next digit is let in.
        Dim objMinus As New KeyPressEventArgs("-"c)
        Run(frmEmployee, "txtAdditionAmount_KeyPress", frmEmployee.txtAdditionAmount, objMinus)
        Dim objDigit As New KeyPressEventArgs("6"c)
        Run(frmEmployee, "txtAdditionAmount_KeyPress", frmEmployee.txtAdditionAmount, objDigit)

        Assert.Equal({True, False}, {objMinus.Handled, objDigit.Handled})
        frmEmployee.Hide()
    End Sub

End Class
