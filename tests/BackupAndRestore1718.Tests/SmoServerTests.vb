Imports System.IO
Imports Microsoft.SqlServer.Management.Smo
Imports Xunit

''' <summary>
''' SMO's SqlClient loads under Mono (Microsoft.Data.SqlClient.dll.config maps kernel32's GetCurrentProcessId).
''' </summary>
Public Class SmoServerTests

    <Fact>
    Public Sub ServerForPayrollIniDatasourceIsCreated()
        Dim strServer As String = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datafiles", "payroll.ini")).First(Function(l) l.StartsWith("Datasource=")).Substring(11)
        ' As Backup and Restore do before connecting (frmBackupAndRestore.vb:390, :882); only the connection needs the server.
        Dim svr As New Server(strServer)
        Assert.NotNull(svr.ConnectionContext)
    End Sub

End Class
