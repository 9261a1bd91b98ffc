Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub GLReportMenu_WithNoCompanyNodeChosenLaterReportsDoNotNegateDeductions()
        ' The main screen (the one the menu finds, if one is open already) has nothing chosen in
        ' its company tree; the error is shown.
        gobjGlobalData.CurrentUser = New VELRERIX.clsUser
        Dim objData As VELRERIX.clsQTACBL = gobjVELRERIX
        gobjVELRERIX = New VELRERIX.clsQTACBL
        Dim frmCompanies As frmMain = TryCast(Application.OpenForms("frmMain"), frmMain)
        Dim blnOpened As Boolean = frmCompanies Is Nothing
        If blnOpened Then
            frmCompanies = New frmMain
            frmCompanies.Show()
        End If
        Dim nodChosen As TreeNode = frmCompanies.tvwCompany.SelectedNode
        Dim frmWindow As New frmMDI
        Try
            frmCompanies.tvwCompany.SelectedNode = Nothing
            frmWindow.mnuReportsPayperiodGLReport_Click(Nothing, EventArgs.Empty)
        Finally
            frmCompanies.tvwCompany.SelectedNode = nodChosen
            If blnOpened Then frmCompanies.Close()
            frmWindow.Dispose()
            gobjVELRERIX = objData
        End Try

        Assert.False(gobjGlobalData.GLCodeNegateDeduction)
    End Sub

    <Fact>
    Public Sub NOTNVRImport_AFailedImportLeavesTheFileFree()
        ' A NOT file whose company lookup fails (there is no database here): the error is passed on.
        Dim strName As String = "NOTImport" & Guid.NewGuid().ToString("N") & ".csv"
        File.WriteAllText(strName, "Title" & vbCrLf & "Submission ID,Employer name,Employer PAYE reference" & vbCrLf &
            """1"",""Acme"",""123/AB456"",""Ames"",""Ann"","""",""AB123456C"",""12"",""AB123456D"","""","""",""NOT""" & vbCrLf)
        gobjGlobalData.CurrentUser = New VELRERIX.clsUser
        Dim objData As VELRERIX.clsQTACBL = gobjVELRERIX
        gobjVELRERIX = New VELRERIX.clsQTACBL
        Dim frmWindow As New frmMDI
        Try
            Assert.Throws(Of TargetInvocationException)(Sub() Run(frmWindow, "ImportNOTNVR", strName, 1L))

            ' The user may now move or delete the file: nothing holds it open.
            Using fsFile As New FileStream(strName, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            End Using
        Finally
            frmWindow.Dispose()
            gobjVELRERIX = objData
            File.Delete(strName)
        End Try
    End Sub

End Class
