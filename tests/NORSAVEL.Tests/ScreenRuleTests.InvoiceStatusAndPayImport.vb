Imports System.Reflection
Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub CompanyInvoiceStatus_OnPageTwoTheCompanyEditedIsTheOneTicked()
        ' A section of four companies, two to a page, as the load reads it; page 2 shows companies
        ' 3 and 4 (the grid as the paging fills it).
        Dim frmStatus As New frmCompanyInvoiceStatus
        Dim dtStatus As New DORVAVO.Datasets.Extended.dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusDataTable
        For intPK As Integer = 1 To 4
            Dim drowCompany As DataRow = dtStatus.NewRow()
            drowCompany(dtStatus.lngPKCompanyColumn.ColumnName) = intPK
            dtStatus.Rows.Add(drowCompany)
        Next
        SetField(frmStatus, "mdtInvoiceStatus", dtStatus)
        SetField(frmStatus, "mintPageNumber", 2)
        With GetType(frmCompanyInvoiceStatus)
            CType(.GetField("mobjPagingFilters", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frmStatus), DORVAVO.clsDALFilters).intRowsPerPage = 2
        End With
        With frmStatus.dgvCompanies
            .Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "colSelect", .TrueValue = True, .FalseValue = False})
            .Columns.Add("lngPKCompany", "Company")
            .Rows.Add(False, 3)
            .Rows.Add(False, 4)
        End With

        ' An invoice has just been built for company 4.
        Run(frmStatus, "SetDGVToCompany", 4)

        Assert.Equal({False, True}, {frmStatus.dgvCompanies.Rows(0).Cells("colSelect").Value, frmStatus.dgvCompanies.Rows(1).Cells("colSelect").Value})
        frmStatus.Dispose()
    End Sub

    <Fact>
    Public Sub CreateCSVFile_MonthlyAfterWeeklyWritesNoNumberOfWeeks()
        ' The company node is selected in the main window; the import folder is already saved.
        gobjGlobalData.CurrentVariant.ImportFilePath = IO.Path.GetTempPath()
        Dim frmCompanies As New frmMain
        frmCompanies.Show()
        frmCompanies.tvwCompany.SelectedNode = frmCompanies.tvwCompany.Nodes.Add("Com1", "Acme")
        Dim frmCSV As New frmCreateCSVFile

        ' Weekly is picked (No Weeks 1), then Monthly, which hides No Weeks.
        frmCSV.optPayFrequency.Item(1).Checked = True
        frmCSV.optPayFrequency.Item(4).Checked = True

        ' Each row of the file carries the No Weeks text; a monthly file carries none.
        Assert.Equal("", frmCSV.txtNoWeeks.Text)
        frmCSV.Dispose()
        frmCompanies.Close()
    End Sub

End Class
