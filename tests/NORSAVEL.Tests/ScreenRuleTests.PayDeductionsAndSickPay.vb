Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub PayAdditionDeductions_AnHourlyAdditionWithTheHoursLeftBlankComesToNothing()
        ' An hourly addition at 10.00 an hour, factor 1.5; the hours box is left blank.
        gobjGlobalData.CurrentEmployee.QPayMode = False
        Dim frmPay As New frmPayAdditionDeductions
        frmPay.txtAdditionAmount.Text = ""
        frmPay.txtAdditionRateHours.Text = "10.0000"
        frmPay.txtAdditionRateFactor.Text = "1.5000"
        Dim objAddition As New VELRERIX.clsPayAdditionDeduction

        Run(frmPay, "PopulateHourlyPayAddition", objAddition)

        Assert.Equal({0.0, 15.0}, {objAddition.Amount, objAddition.Rate})
        frmPay.Dispose()
    End Sub

    <Fact>
    Public Sub PayAdditionDeductions_AHolidayRowShowsItsOwnEntryWhenAnEarlierOneHasNoRow()
        ' Two holiday entries of the pay: the first has nothing taken (no row), the second 2 days.
        Dim frmPay As New frmPayAdditionDeductions
        Dim colHolidays As New VELRERIX.clsPayHolidays
        colHolidays.Add("").PKPayHoliday = 41
        With colHolidays.Add("")
            .PKPayHoliday = 42
            .StartDate = #6/5/2017#
            .EndDate = #6/6/2017#
            .HolidayTaken = 2
        End With
        SetField(frmPay, "mObjPay", New VELRERIX.clsPay)
        SetField(frmPay, "mcolPayAbsences", New VELRERIX.clsPayAbsences)
        SetField(frmPay, "mcolPaySAPs", New VELRERIX.clsPaySAPs)
        SetField(frmPay, "mcolPaySMPs", New VELRERIX.clsPaySMPs)
        SetField(frmPay, "mcolPaySPPs", New VELRERIX.clsPaySPPs)
        SetField(frmPay, "mcolPaySharedPLs", New VELRERIX.clsPaySharedPLs)
        SetField(frmPay, "mcolPayHolidays", colHolidays)
        frmPay.mcolPaySicks = New VELRERIX.clsPaySicks

        Run(frmPay, "PopulateAbsenceListView")

        ' The one row is the second entry: its key, and its place in the collection in the Tag.
        With frmPay.lvwAbsences.Items(0)
            Assert.Equal({"42", "2"}, {CStr(.SubItems(1).Tag), CStr(.Tag)})
        End With
        frmPay.Dispose()
    End Sub

    <Fact>
    Public Sub PayAdditionDeductions_AnAbsenceWithDatesButNoTypeIsNotSaved()
        ' A start date is entered on the absence tab, but no absence type is chosen.
        Dim frmPay As New frmPayAdditionDeductions
        frmPay.mecStartDate.Text = "05062017"

        Assert.False(CBool(Run(frmPay, "ValidateAbsenceControl", "cmdSaveAbsence")))
        frmPay.Dispose()
    End Sub

End Class
