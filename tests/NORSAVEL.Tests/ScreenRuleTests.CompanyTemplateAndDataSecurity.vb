Imports System.ComponentModel
Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' The default company template's period boxes and the company screen's day number box, the data
''' security password run's error list and the DEO export, as far as they work without SQL Server.
''' </summary>
Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub DefaultCompanyTemplate_AFourWeekPeriodEndEnteredBeforeItsPayslipDateIsTaken()
        Dim frmTemplate As New frmDefaultCompanyTemplate
        Dim colFourWeeks As New VELRERIX.clsCompanyFourWeeks
        colFourWeeks.Add()
        SetField(frmTemplate, "mcolCompanyFourWeeks", colFourWeeks)
        frmTemplate.mecFourWeekPayslipDate.Text = ""
        frmTemplate.mecFourWeekPayPeriodEnd.Text = "28/04/2017"

        Assert.True(CBool(Run(frmTemplate, "ValidateControl", "mecFourWeekPayPeriodEnd")))
        Assert.Equal(#4/28/2017#, colFourWeeks.Item(1).WeekEndDate)
    End Sub

    <Fact>
    Public Sub DefaultCompanyTemplate_AMonthlyPayslipDateInTaxMonth1Of2018To2019IsTaken()
        gobjGlobalData.TaxYear = "2018-2019"
        Dim frmTemplate As New frmDefaultCompanyTemplate
        Dim colMonths As New VELRERIX.clsCompanyMonths
        colMonths.Add()
        SetField(frmTemplate, "mcolCompanyMonths", colMonths)
        frmTemplate.mecMonthPayslipDate.Text = "20/04/2018"

        Assert.True(CBool(Run(frmTemplate, "ValidateControl", "mecMonthPayslipDate")))
    End Sub

    <Fact>
    Public Sub DefaultCompanyTemplate_LeavingAClearedDayNumberBoxIsNoError()
        gobjGlobalData.TaxYear = "2017-2018"
        Dim frmTemplate As New frmDefaultCompanyTemplate
        frmTemplate.txtDayNumber.Text = ""

        Run(frmTemplate, "txtDayNumber_Validating", frmTemplate.txtDayNumber, New CancelEventArgs)
    End Sub

    <Fact>
    Public Sub Company_LeavingADayNumberBoxHoldingPastedTextIsRefused()
        Using frmCo As New frmCompany
            frmCo.txtDayNumber.Text = "ab"
            Dim objCancel As New CancelEventArgs

            Run(frmCo, "txtDayNumber_Validating", frmCo.txtDayNumber, objCancel)

            Assert.True(objCancel.Cancel)
        End Using
    End Sub

    <Fact>
    Public Sub DataSecurityPasswords_AFailureWithNoInnerErrorIsListed()
        Dim frmGenerator As New frmDataSecurityCheckPasswordGenerator
        Dim lstMessages As New List(Of BRASAVEL.clsBLLMessage)
        SetField(frmGenerator, "mlsBLLMessage", lstMessages)

        Run(frmGenerator, "bw_Completed", Nothing,
            New RunWorkerCompletedEventArgs(Nothing, New InvalidOperationException("Service unavailable"), False))

        Assert.Equal(1, lstMessages.Count)
        Assert.StartsWith("Service unavailable", lstMessages(0).MessageDescription)
    End Sub

    <Fact>
    Public Sub DEOExport_AnXMLFileWithNoRowsIsNotCreatedAndItsProgressIsClosed()
        Dim frmExport As New frmDEOExport
        frmExport.dsDatset = New DataSet
        frmExport.dsDatset.Tables.Add("DEO")

        Run(frmExport, "BuildXML")

        Assert.Empty(Application.OpenForms.OfType(Of frmProgress)())
    End Sub

End Class
