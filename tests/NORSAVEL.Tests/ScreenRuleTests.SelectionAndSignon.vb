Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub RegularCharge_TheDecimalPointOfARateOrAmountIsKept()
        ' The user types the point of 12.5 into the rate and the amount boxes.
        Dim frmCharge As New frmSelectRegularCharge
        Try
            Dim objRateKey As New KeyPressEventArgs("."c)
            Dim objAmountKey As New KeyPressEventArgs("."c)

            Run(frmCharge, "txtRate_KeyPress", frmCharge.txtRate, objRateKey)
            Run(frmCharge, "txtAmount_KeyPress", frmCharge.txtAmount, objAmountKey)

            Assert.Equal("."c, objRateKey.KeyChar)
            Assert.Equal("."c, objAmountKey.KeyChar)
        Finally
            frmCharge.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Selection_AQuarterlyTaxReportFromPeriod7To9ShowsThePeriodsAs07And09()
        ' A quarterly tax report for periods 7 to 9, paid by cheque (no PayDirect).
        Dim frmSelect As New frmSelection
        Try
            Dim strDueDate As String = ""
            Dim strStart As String = "7"
            Dim strEnd As String = "9"

            frmSelect.ReturnDueDate(strDueDate, strStart, strEnd, False)

            Assert.Equal("07", strStart)
            Assert.Equal("09", strEnd)
        Finally
            frmSelect.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Selection_TheFPSAfterGlobalPayslipTickSetsThePayslipActionNotTheP32One()
        ' Code 153: the user ticks "create the FPS after the global payslip report".
        Dim objReportValues As clsReportValues = gObjReportValues
        Dim frmSelect As New frmSelection
        Try
            gObjReportValues = New clsReportValues
            frmSelect.chkCreateRTIFPSGlobalPayslip.Checked = True

            Run(frmSelect, "PopRptValByCode", "153")

            Assert.Equal(1, gObjReportValues.RTIActionAfterPayslip)
            Assert.Equal(0, gObjReportValues.RTIActionAfterP32Report)
        Finally
            gObjReportValues = objReportValues
            frmSelect.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Selection_AMonthlyPayPeriodChecksTheMonthlyFrequency()
        ' The employee chosen in the main screen's tree was last paid in month 5, and the form still
        ' shows the weekly frequency of an earlier choice.
        Dim objReportValues As clsReportValues = gObjReportValues
        Dim frmCompanies As frmMain = TryCast(Application.OpenForms("frmMain"), frmMain)
        Dim blnOpened As Boolean = frmCompanies Is Nothing
        If blnOpened Then
            frmCompanies = New frmMain
            frmCompanies.Show()
        End If
        Dim nodChosen As TreeNode = frmCompanies.tvwCompany.SelectedNode
        Dim nodEmployee As TreeNode = frmCompanies.tvwCompany.Nodes.Add("Emp1", "Smith")
        Dim frmSelect As New frmSelection
        Try
            gObjReportValues = New clsReportValues
            gobjGlobalData.CurrentEmployee.LastPayWM = 5
            frmCompanies.tvwCompany.SelectedNode = nodEmployee
            frmSelect.optPayFrequency(1).Checked = True
            Dim intPeriod As Integer

            Assert.True(frmSelect.SetPayPeriod("Monthly", intPeriod, 0))

            Assert.True(frmSelect.optPayFrequency(4).Checked)
            Assert.False(frmSelect.optPayFrequency(1).Checked)
            Assert.Equal(5, intPeriod)
        Finally
            frmCompanies.tvwCompany.SelectedNode = nodChosen
            nodEmployee.Remove()
            If blnOpened Then frmCompanies.Close()
            gObjReportValues = objReportValues
            frmSelect.Dispose()
        End Try
    End Sub

End Class
