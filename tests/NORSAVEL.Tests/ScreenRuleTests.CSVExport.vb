Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub CSVEmployeeImport_HRToolkitExportFileNameLeavesOutTheSlashOfTheCompanyName()
        ' A company whose name holds a slash: the file must stay in the chosen folder.
        gobjGlobalData.CurrentCompany.CompanyName = "Smith/Jones Ltd"
        Dim frmExport As New frmCSVEmployeeImport
        frmExport.ExportHRToolkit = True

        Run(frmExport, "Initialise")

        Assert.Equal("SmithJones Ltd Employees " & Format(Now(), "ddMMyyyy") & ".csv", gobjGlobalData.FileName)
        frmExport.Dispose()
    End Sub

End Class
