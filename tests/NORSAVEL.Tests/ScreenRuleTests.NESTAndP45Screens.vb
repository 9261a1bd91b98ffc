Imports System.ComponentModel
Imports System.Data
Imports System.Reflection
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub NESTGlobalEnrolWorkers_ARunThatFailsIsNotReportedAsEnrolled()
        ' A pay period that is not a number: the worker stops at once, and the completion must see a
        ' failure with its reason, not a successful enrolment.
        Dim frmEnrol As New frmNESTGlobalEnrolWorkers
        Try
            Run(frmEnrol, "bw_Work", New BackgroundWorker, New DoWorkEventArgs(New Object() {"1", "Period 1", New List(Of DataRowView)}))

            Assert.False(CBool(GetType(frmNESTGlobalEnrolWorkers).GetField("mblnSuccess", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frmEnrol)))
            Assert.Single(CType(GetType(frmNESTGlobalEnrolWorkers).GetField("mlsBLLMessage", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frmEnrol), List(Of BRASAVEL.clsBLLMessage)))
        Finally
            frmEnrol.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub NESTGlobalRetrieveResponses_NoLoginReadMeansNoAuthentication()
        ' The login lookup fails (there is no database here): the row must not be polled with the
        ' username and password left from the row before.
        Dim frmResponses As New frmNESTGlobalRetrieveResponses
        Try
            Assert.False(CBool(Run(frmResponses, "GetAuthenticationDetails", 1, "earlier user", "earlier password")))
        Finally
            frmResponses.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub NIPriTEarnings_PTToUELEarningsWithinTheBandForTheYearSoFarAllGoToPTToST()
        ' 2016-17 monthly, month 6: PT to ST is 4.00 a month, 24.00 so far. Earnings of 10.00 all
        ' fall in it; none can go above them.
        gobjGlobalData.TaxYear = "2016-2017"
        Dim frmEarnings As New frmNIPriTEarnings
        Dim dblPTtoST As Double
        Dim dblSTtoUEL As Double
        Try
            frmEarnings.CalculatePTtoSTAndSTtoUELEarnings(10.0, 6, "M", dblPTtoST, dblSTtoUEL)
        Finally
            frmEarnings.Dispose()
        End Try

        Assert.Equal({10.0, 0.0}, {dblPTtoST, dblSTtoUEL})
    End Sub

End Class
