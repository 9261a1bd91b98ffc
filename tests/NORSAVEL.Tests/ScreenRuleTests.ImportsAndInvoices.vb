Imports System.ComponentModel
Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    ''' <summary>
    ''' The invoice dashboard as its load leaves it, holding three invoices: one sent and overdue,
    ''' one sent and due next month, and one approved but not yet sent.
    ''' </summary>
    Private Shared Function NewInvoiceDashboard() As frmInvoiceDashboard
        Dim frmDashboard As New frmInvoiceDashboard
        Dim dtInvoices As New DORVAVO.Datasets.Extended.dstxInvoiceDashboard.vwInvoiceDashboardDataTable
        For Each objInvoice In {New With {.PK = 1, .Status = GalneRen.Invoicing.Enums.InvoiceStatus.Sent, .Due = Today.AddDays(-10)},
                                New With {.PK = 2, .Status = GalneRen.Invoicing.Enums.InvoiceStatus.Sent, .Due = Today.AddDays(30)},
                                New With {.PK = 3, .Status = GalneRen.Invoicing.Enums.InvoiceStatus.Approved, .Due = Today.AddDays(30)}}
            Dim drowInvoice As DataRow = dtInvoices.NewRow()
            drowInvoice(dtInvoices.lngPKInvoiceColumn.ColumnName) = objInvoice.PK
            drowInvoice(dtInvoices.lngPKCompanyColumn.ColumnName) = 1
            drowInvoice(dtInvoices.lngenmStatusColumn.ColumnName) = CInt(objInvoice.Status)
            drowInvoice(dtInvoices.dtmPaymentDueDateColumn.ColumnName) = objInvoice.Due
            drowInvoice(dtInvoices.dtmInvoiceDateColumn.ColumnName) = objInvoice.Due.AddDays(-30)
            dtInvoices.Rows.Add(drowInvoice)
        Next
        SetField(frmDashboard, "mdtInvoiceDashboard", dtInvoices)
        SetField(frmDashboard, "mdtInvoiceDashboardFiltered", dtInvoices)
        SetField(frmDashboard, "mdtInvoiceDashboardKPIs", dtInvoices)
        Return frmDashboard
    End Function

    <Fact>
    Public Sub InvoiceDashboard_TheKPIFiguresStillCountEveryInvoiceAfterNotPaidIsPicked()
        Dim frmDashboard As frmInvoiceDashboard = NewInvoiceDashboard()

        Run(frmDashboard, "btnKPINotPaid_Click", Nothing, EventArgs.Empty)

        ' The grid shows the two sent invoices; the figures still count all three, one not sent.
        Assert.Equal({"3", "1", "1", "2"}, {"lblKPIAllInvoices", "lblKPINotSent", "lblKPIOverdue", "lblKPINotPaid"}.Select(
            Function(s) frmDashboard.Controls.Find(s, True)(0).Text))
        frmDashboard.Dispose()
    End Sub

    <Fact>
    Public Sub InvoiceDashboard_NotPaidAfterOverdueShowsEverySentInvoice()
        Dim frmDashboard As frmInvoiceDashboard = NewInvoiceDashboard()

        Run(frmDashboard, "btnKPIOverdue_Click", Nothing, EventArgs.Empty)
        Run(frmDashboard, "btnKPINotPaid_Click", Nothing, EventArgs.Empty)

        Assert.Equal(2, frmDashboard.dgvInvoices.Rows.Count)
        frmDashboard.Dispose()
    End Sub

    <Fact>
    Public Sub ImportFromFPSWizard_AFileThatIsNotXMLIsNotReportedAsImported()
        ' One file picked in step 1; its contents are not an FPS (nor any XML).
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "NotAnFPS.xml")
        IO.File.WriteAllText(strFile, "Staff number,Pay")
        Dim frmWizard As New frmImportFromFPSWizard
        Run(frmWizard, "BackgroundWorkerSetup")
        frmWizard.dgvFileList.Columns.Add("colFile", "File")
        frmWizard.dgvFileList.Rows.Add("NotAnFPS.xml")
        frmWizard.dgvFileList.Rows(0).Tag = strFile

        ' The import runs as the worker runs it, and then the worker's end is reported.
        Dim objWork As New DoWorkEventArgs(Nothing)
        Run(frmWizard, "bw_Work", Nothing, objWork)
        Run(frmWizard, "bw_Completed", Nothing, New RunWorkerCompletedEventArgs(objWork.Result, Nothing, False))

        ' The run ends as failed, with the reason listed as an error.
        Dim ctlLoading As LoadingPanel = CType(frmWizard.Controls.Find("LoadingPanelImport", True)(0), LoadingPanel)
        Assert.Equal({"Error"}, ctlLoading.ErrorList.Select(Function(m) m.MessageType.ToString))
        frmWizard.Dispose()
        IO.File.Delete(strFile)
    End Sub

End Class
