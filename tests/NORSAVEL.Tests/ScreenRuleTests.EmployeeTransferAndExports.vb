Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' The employee transfer screen's start period boxes as a leaver transfer checks them, and the
''' invoice export's notice when no export has been chosen.
''' </summary>
Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub EmployeeTransfer_AStartMonthOf13FailsTheCheck()
        Using frmTransfer As New frmEmployeeTransfer
            frmTransfer.txtMonthlyStart.Text = "13"

            ' The box's Validating passes its own name; the refusal's message box is closed.
            Assert.False(CBool(Run(frmTransfer, "ValidateControl", "txtMonthlyStart")))
        End Using
    End Sub

    <Fact>
    Public Sub EmployeeTransfer_AnEmptyStartWeekFailsTheCheckWithAMessage()
        Using frmTransfer As New frmEmployeeTransfer
            frmTransfer.txtWeeklyStart.Text = ""

            Assert.False(CBool(Run(frmTransfer, "ValidateControl", "txtWeeklyStart")))
        End Using
    End Sub

    <Fact>
    Public Sub ExportInvoices_ExportWithNoExportChosenShowsTheErrorNotice()
        Using frmExport As New frmExportInvoices
            frmExport.lblExportPath.Text = IO.Path.GetTempPath()
            frmExport.cboSelectExport.Text = ""

            Run(frmExport, "Export")

            ' Nothing was exported, so the notice must not report success.
            Assert.Equal("An error has occured", frmExport.Controls.Find("lblNotificationDescription", True)(0).Text)
        End Using
    End Sub

End Class
