Imports System.IO
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub SelectPensionExport_AUserDefinedExportThatFailsLeavesTheFileFree()
        ' A user-defined export with a header query that cannot run (there is no database here).
        Dim strName As String = Path.Combine(Path.GetTempPath(), "PensionExport" & Guid.NewGuid().ToString("N") & ".csv")
        Dim frmExport As New frmSelectPensionExport
        Try
            Assert.False(CBool(Run(frmExport, "WriteGenericFile", strName, "SELECT 1", "", "", ",", True)))

            ' The user may now send, move or delete the file: nothing holds it open.
            Using fsFile As New FileStream(strName, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            End Using
        Finally
            frmExport.Dispose()
            File.Delete(strName)
        End Try
    End Sub

    <Fact>
    Public Sub SelectPensionExport_ANOWExportThatFailsLeavesTheFileFree()
        ' A NOW membership export for monthly pay, period 1, whose lookups fail (there is no
        ' database here).
        Dim strName As String = Path.Combine(Path.GetTempPath(), "NOWExport" & Guid.NewGuid().ToString("N") & ".csv")
        Dim objData As VELRERIX.clsQTACBL = gobjVELRERIX
        gobjVELRERIX = New VELRERIX.clsQTACBL
        Dim frmExport As New frmSelectPensionExport
        Try
            frmExport.cboStart.Items.Add("1")
            frmExport.cboStart.SelectedIndex = 0
            Assert.False(CBool(Run(frmExport, "WriteNOWFile", strName, "MEMBERSHIP", 1, 1, "Monthly")))

            Using fsFile As New FileStream(strName, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            End Using
        Finally
            frmExport.Dispose()
            gobjVELRERIX = objData
            File.Delete(strName)
        End Try
    End Sub

    <Fact>
    Public Sub CreatePensionExport_ATestFileThatFailsLeavesTheFileFree()
        ' A header query that cannot run (there is no database here).
        Dim strName As String = Path.Combine(Path.GetTempPath(), "TestExport" & Guid.NewGuid().ToString("N") & ".csv")
        Dim frmExport As New frmCreatePensionExport
        Try
            Assert.False(CBool(Run(frmExport, "WriteTestFile", strName, "SELECT 1", "", "", ",")))

            ' Create may be clicked again, and the file opened: nothing holds it open.
            Using fsFile As New FileStream(strName, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            End Using
        Finally
            frmExport.Dispose()
            File.Delete(strName)
        End Try
    End Sub

End Class
