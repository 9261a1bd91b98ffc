Imports System.ComponentModel
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub PayScreen_AnApprenticeJoinedInDecemberIsStillInTheFirstYearInJanuary()
        ' Aged 26, apprentice since 1 December 2017, pay period ending 31 January 2018: the
        ' apprentice rate (3.50), not the living wage (7.50).
        gobjGlobalData.CurrentEmployee.JoinDate = #12/1/2017#
        Dim frmCompanies As New frmMain
        Try
            Assert.Equal(3.5, CDbl(Run(frmCompanies, "GetNationalMinimumWage", 2017, 26, False, True, #1/31/2018#)))
        Finally
            frmCompanies.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub PayScreen_HoursThatAreNotANumberAreShownNotThrownWhenTheBoxIsLeft()
        ' Hours pasted in as "37.5h": the box's check shows the error and the screen carries on.
        Dim frmCompanies As New frmMain
        Try
            frmCompanies.txtBasicHours.Text = "37.5h"
            Dim objArgs As New CancelEventArgs(False)
            Run(frmCompanies, "txtBasicHours_Validating", frmCompanies.txtBasicHours, objArgs)
            Assert.False(objArgs.Cancel)
        Finally
            frmCompanies.Dispose()
        End Try
    End Sub

End Class
