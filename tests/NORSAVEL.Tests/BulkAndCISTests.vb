Imports System.Reflection
Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' The bulk amendment and CIS screens, as far as they work without SQL Server: the choices on the
''' screen and the boxes they lock or free. With no database the forms load empty (the load reports
''' the failure).
''' </summary>
<Collection("Program state")>
Public Class BulkAndCISTests

    Shared Sub New()
        CloseModalBoxes()
    End Sub

    Public Sub New()
        gobjGlobalData = New clsGlobalData
        gobjGlobalData.CurrentVariant = New VELRERIX.clsVariant
        gobjGlobalData.CurrentCompany = New VELRERIX.clsCompany
        gobjGlobalData.CurrentConfiguration = New VELRERIX.clsConfiguration
        gobjGlobalData.CurrentEmployee = New VELRERIX.clsEmployee
    End Sub

    <Fact>
    Public Sub BulkAddDed_FixNewAmountUnticksThePercentageAndFreesTheNewAmount()
        Dim frmBulk As New frmBulkAddDed
        frmBulk.Show()

        ' Amend by %age is ticked with a click (which locks the new amount), then Percentage of
        ' Salary is picked, then Fix new amount.
        frmBulk.optIncreaseOrDecrease.Checked = True
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frmBulk.chkPercentage, {EventArgs.Empty})
        frmBulk.optPercentageOfSalary.Checked = True
        frmBulk.optFixNewAmount.Checked = True

        ' A fixed new amount is no percentage, and it must be typed in.
        Assert.Equal(CheckState.Unchecked, frmBulk.chkPercentage.CheckState)
        Assert.True(frmBulk.txtNewAmount.Enabled)
        frmBulk.Hide()
    End Sub

End Class
