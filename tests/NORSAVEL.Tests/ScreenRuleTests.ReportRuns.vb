Imports System.IO
Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub SSRSReport_199ShowsErrorMessagesAgainAfterItsSilentFirstRun()
        ' Report 199 for company 7. Its first run hides error messages; no SQL Server answers
        ' here, so the report run after it stops at its connection.
        gobjGlobalData.CurrentCompany.PKCompany = 7
        gobjGlobalData.CurrentUser = New VELRERIX.clsUser
        gObjReportValues = New clsReportValues
        Dim objData As VELRERIX.clsQTACBL = gobjVELRERIX
        gobjVELRERIX = New VELRERIX.clsQTACBL
        Dim strData As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datafiles")
        Directory.CreateDirectory(strData)
        File.WriteAllLines(Path.Combine(strData, "payroll.ini"),
                           {"[Database]", "Datasource=127.0.0.1", "DatabaseName=BRIDGE1718", "UserID=sa", "ConnectionTimeout=2"})
        Dim frmCompanies As New frmMain
        frmCompanies.Show()
        Try
            frmCompanies.tvwCompany.SelectedNode = frmCompanies.tvwCompany.Nodes.Add("Com7", "Acme")
            DirectCast(Application.OpenForms("frmMDI"), frmMDI).cboTaxYear.Text = "2017/2018"

            RunReportDll(199, Nothing, False)

            Assert.False(gobjGlobalData.HideErrorMsg)
        Finally
            frmCompanies.Close()
            gobjVELRERIX = objData
        End Try
    End Sub

    <Fact>
    Public Sub HMRCRemittance_Period9TakesPayDatesFrom6December()
        ' Tax year 2017/2018, period 9 alone: 6 December 2017 to 5 January 2018, month first.
        NORSAVEL.My.MyProject.Forms.frmMDI.cboTaxYear.Text = "2017/2018"
        gObjReportValues = New clsReportValues With {.TaxPeriodStart = 9, .TaxPeriodEnd = 9, .CompanyId = 7}
        Dim strWhere As String = ""

        BuildWhereSQL(strWhere, "13", "")

        Assert.Contains("BETWEEN CAST('12/06/2017'AS DATETIME)  and CAST('01/05/2018'AS DATETIME)", strWhere)
    End Sub

    <Fact>
    Public Sub ReportFilter94_LeaversLeftOutAndOnlyAStartPeriodSelectsThatPeriod()
        gObjReportValues = New clsReportValues With {.PayFrequency = "Weekly", .TaxPeriodStart = 5, .IncLeavers = False}
        Dim strWhere As String = ""

        BuildWhereSQL(strWhere, "94", "")

        Assert.EndsWith("GP.lngPayWm = 5", strWhere)
    End Sub

End Class
