Imports System.IO
Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' Runs alone: the other test classes set the program's gobjGlobalData as they start. The folder is
''' the test's own: the program's My.Application.Info names whichever assembly first asks for it.
''' </summary>
<CollectionDefinition("ReportBridge", DisableParallelization:=True)>
Public Class ReportBridgeCollection
End Class

''' <summary>
''' A report the client runs through SSRS (modReports.RunReportDll) goes to 005's EvlaLio.dll, whose
''' modMain.RunReport connects to the database named in payroll.ini: no SQL Server answers here.
''' </summary>
<Collection("ReportBridge")>
Public Class ReportBridgeTests

    Shared Sub New()
        CloseModalBoxes()
    End Sub

    <Fact>
    Public Sub SSRSReport_RunsThroughEvlaLioUpToTheDatabase()
        gobjGlobalData = New clsGlobalData With {.CurrentCompany = New VELRERIX.clsCompany With {.PKCompany = 7},
            .CurrentVariant = New VELRERIX.clsVariant, .CurrentConfiguration = New VELRERIX.clsConfiguration}
        gObjReportValues = New clsReportValues
        Dim strData As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datafiles")
        Directory.CreateDirectory(strData)
        File.WriteAllLines(Path.Combine(strData, "payroll.ini"),
                           {"[Database]", "Datasource=127.0.0.1", "DatabaseName=BRIDGE1718", "UserID=sa", "ConnectionTimeout=2"})
        File.Delete(Path.Combine(strData, "ERRORLOG.TXT"))
        Dim frmCompanies As New frmMain
        frmCompanies.Show()
        frmCompanies.tvwCompany.SelectedNode = frmCompanies.tvwCompany.Nodes.Add("Com7", "Acme")
        DirectCast(Application.OpenForms("frmMDI"), frmMDI).cboTaxYear.Text = "2017/2018"

        Assert.False(RunReportDll(191, Nothing, False))

        Assert.Contains("Problem description: Can't connect to database: BRIDGE1718" & vbNewLine & "Problem occurred in: .ConnectToDatabase",
                        File.ReadAllText(Path.Combine(strData, "ERRORLOG.TXT")))
    End Sub

    <Fact>
    Public Sub SSRSPdfExport_ToAMissingFolder_ReportsTheFailureAndReturns()
        gObjReportValues = New clsReportValues With {.ExportPDF = True,
            .ExportPDFPath = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName(), "Report.pdf")}
        Dim dsReport As New DataSet
        dsReport.Tables.Add("qryReport")

        Using objPrinting As New ReportSSRSPrinting
            objPrinting.PrintSSRSReport(".Report.rdlc", "qryReport", dsReport, "8.27in", "11.69in", "0", "0", 0)
        End Using
    End Sub

End Class
