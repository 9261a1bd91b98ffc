Imports System.IO
Imports DatabaseUpgrade1718
Imports Xunit

Public Class UpgradeStartTests

    <Fact>
    Public Sub ConnectionThatCannotBeOpenedIsReported()
        Dim strIni As String = Path.GetTempFileName()
        File.WriteAllLines(strIni, {"[Database]", "Datasource=localhost,1", "DatabaseName=PAYROLL1718.mdf", "UserID=", "ConnectionTimeout=2"})

        Assert.Equal("Server=localhost,1;Database=PAYROLL1718;Uid=sa;Pwd=YOUR_DB_PASSWORD;Connection Timeout=2", modMain.GetConnectionString(strIni))
        Assert.StartsWith("The payroll database could not be opened", modMain.Upgrade(strIni))
    End Sub

End Class
