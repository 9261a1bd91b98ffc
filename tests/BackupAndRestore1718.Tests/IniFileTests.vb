Imports System.IO
Imports BackupAndRestore1718
Imports Xunit

''' <summary>
''' The payroll.ini reading and writing that backup and restore rest on.
''' </summary>
Public Class IniFileTests

    Private Function MakeIni(ByVal ParamArray vstrLines() As String) As String
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(strFolder)
        File.WriteAllLines(Path.Combine(strFolder, "payroll.ini"), vstrLines)
        ' The program names the file as its folder & "\payroll.ini" and splits paths at "\".
        Return strFolder & "\payroll.ini"
    End Function

    <Fact>
    Public Sub ReadsConnectionSettings()
        Dim strIni As String = MakeIni("[Database]", "DatabaseName=PAYROLL1718.mdf", "UserID=payroll", "AUTHENTICATION=WINDOWS")
        Using frm As New frmBackupAndRestore
            Assert.Equal("PAYROLL1718", frm.GetDatabaseNameFromINIFile(strIni))
            Assert.Equal("payroll", frm.GetUserIDFromINIFile(strIni))
            Assert.Contains("WINDOWS", frm.GetAuthentication(strIni))
        End Using
    End Sub

    <Fact>
    Public Sub BackupPathWrittenThenReadBack()
        Dim strIni As String = MakeIni("[Database]", "DatabaseName=PAYROLL1718", "BackupPath=/old/")
        Using frm As New frmBackupAndRestore
            ' Without the marker line the reader appends "Backups".
            Assert.Equal("/old/Backups", frm.GetBackupPath("", strIni, "/app/"))

            frm.WriteToINIFile(strIni, "BackupPath", "/new/")

            Assert.Equal("/new/", frm.GetBackupPath("", strIni, "/app/"))
            Assert.Equal("PAYROLL1718", frm.GetDatabaseNameFromINIFile(strIni))
            Assert.True(File.Exists(strIni.Replace("payroll.ini", "payrollold.ini")))
        End Using
    End Sub

End Class
