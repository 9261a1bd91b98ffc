Imports System.ComponentModel
Imports System.Reflection
Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' Employee Maintenance checks of single fields: the TUPE transfer date and the pay rate limit.
''' </summary>
Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub EmployeeChanges_ATUPEDateIsKeptAsTheTUPEDateAndLeavesTheJoinDate()
        Dim frmEmployee As New frmEmployeeChanges
        gobjGlobalData.CurrentEmployee.JoinDate = #5/1/2017#
        frmEmployee.mecDateJoined.Text = "01052017"
        frmEmployee.mecTUPE.Text = "01032015"

        Assert.True(CBool(Run(frmEmployee, "ValidateControl", "mecTUPE")))

        Assert.Equal({#5/1/2017#, #3/1/2015#}, {gobjGlobalData.CurrentEmployee.JoinDate, gobjGlobalData.CurrentEmployee.TUPE})
    End Sub

    <Fact>
    Public Sub EmployeeChanges_APayRateAboveTheLimitIsRefused()
        Dim frmEmployee As New frmEmployeeChanges
        frmEmployee.chkSalaried.CheckState = CheckState.Checked
        frmEmployee.txtRatePerHour.Text = "10.0000"
        frmEmployee.txtPayRate.Text = "1000000000000.00"
        Dim objArgs As New CancelEventArgs

        GetType(Control).GetMethod("OnValidating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frmEmployee.txtPayRate, {objArgs})

        Assert.True(objArgs.Cancel)
    End Sub

End Class
