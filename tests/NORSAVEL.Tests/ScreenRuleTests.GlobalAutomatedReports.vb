Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' The global automated reports screens as a user meets them: the run opened for a saved
''' selection, and the report record saved without choosing checking or final.
''' </summary>
Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub GlobalAutomatedReports_ASavedWeeklySelectionOpensOnItsWeeksAndItsStartPeriod()
        Using frmProcess As New frmGlobalAutomatedReportsProcess
            ' A weekly selection from week 30; the screen's own default is Monthly.
            frmProcess.SelectionActivity = New GalneRen.Payroll.clsSelectionActivity With {
                .enmPayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly, .intStartPayPeriod = 30}

            Run(frmProcess, "PopulatePayPeriodsByFrequency")

            Assert.Equal({"53", "30"}, {CStr(frmProcess.cboStart.Items.Count), frmProcess.cboStart.Text})
        End Using
    End Sub

    <Fact>
    Public Sub GlobalAutomatedReportsRecord_SavingWithNeitherCheckingNorFinalTickedKeepsTheScreenOpen()
        Using frmRecord As New frmGlobalAutomatedReportsSetupRecord
            frmRecord.chkChecking.Checked = False
            frmRecord.chkFinalReport.Checked = False

            ' The refusal's message box is closed; the entries must still be there to tick one.
            Run(frmRecord, "btnSave_Click", Nothing, EventArgs.Empty)

            Assert.False(frmRecord.IsDisposed)
        End Using
    End Sub

End Class
