Imports System.Reflection
Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' The rules the screens apply to what is on screen before they save it, as far as they work
''' without SQL Server: the absence checks, the brought-forward NI boxes a year saves and shows
''' again, the BACS processing date, the benefit-in-kind and invoice sums, and the bulk amendment
''' choices. The screens are given their values here, as a user or the load would. The program's
''' state is global (gobjGlobalData), so the class shares the one collection.
''' </summary>
<Collection("Program state")>
Public Class ScreenRuleTests
    Implements IDisposable

    Shared Sub New()
        CloseModalBoxes()
    End Sub

    Public Sub New()
        gobjGlobalData = New clsGlobalData
        gobjGlobalData.CurrentVariant = New VELRERIX.clsVariant
        gobjGlobalData.CurrentCompany = New VELRERIX.clsCompany
        gobjGlobalData.CurrentConfiguration = New VELRERIX.clsConfiguration
        gobjGlobalData.CurrentEmployee = New VELRERIX.clsEmployee
        ' As Sub Main sets them: the screens show through gobjMessage what they catch, and carry on.
        gobjGlobalData.DateSeparator = DateSeparator()
        gobjMessage = New NORMEVEX.Message.clsMessage
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        gobjMessage = Nothing
    End Sub

    ''' <summary>Runs one of the form's own (private) routines, as its Save does.</summary>
    Private Shared Function Run(ByVal vfrmForm As Form, ByVal vstrRoutine As String, ByVal ParamArray vobjArgs() As Object) As Object
        Return vfrmForm.GetType().GetMethod(vstrRoutine, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(vfrmForm, vobjArgs)
    End Function

    ''' <summary>Sets one of the form's own (private) fields, as its load does.</summary>
    Private Shared Sub SetField(ByVal vobjOwner As Object, ByVal vstrField As String, ByVal vobjValue As Object)
        vobjOwner.GetType().GetField(vstrField, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(vobjOwner, vobjValue)
    End Sub

    ''' <summary>The absence types, in the order the screen lists them.</summary>
    Private Shared Function NewAbsenceScreen() As frmAbsenceRecording
        Dim frmAbsence As New frmAbsenceRecording
        frmAbsence.cboAbsenceType.Items.AddRange({"SAP", "SMP", "SPP", "ShPP"})
        Return frmAbsence
    End Function

    <Fact>
    Public Sub AbsenceRecording_AnAdoptionSPPWithTheSC3SlipTickedPassesTheFormCheck()
        Dim frmAbsence As frmAbsenceRecording = NewAbsenceScreen()
        frmAbsence.cboAbsenceType.SelectedIndex = 2
        frmAbsence.chkAdoption.CheckState = CheckState.Checked
        frmAbsence.chkCertificate.CheckState = CheckState.Checked

        ' The slip reminder is only a reminder: the record can still be saved.
        Assert.True(CBool(Run(frmAbsence, "ValidateForm")))
    End Sub

    <Fact>
    Public Sub AbsenceRecording_ShPPAfterABirthStartsFrom2WeeksToAYearOn()
        With gobjGlobalData.CurrentEmployee
            .Gender = 1
            .JoinDate = #1/4/2010#
            .TUPE = #1/1/1800#
        End With
        Dim frmAbsence As frmAbsenceRecording = NewAbsenceScreen()
        frmAbsence.cboAbsenceType.SelectedIndex = 3
        frmAbsence.chkAdoption.CheckState = CheckState.Unchecked
        frmAbsence.lblQualifyingWeek.Text = "18/02/2017"
        frmAbsence.mecExpectedDate.Text = "01062017"
        frmAbsence.mecActualDate.Text = "01062017"
        frmAbsence.chkDeclarationProvided.Checked = True
        frmAbsence.txtSurname.Text = "Smith"
        frmAbsence.txtForenames.Text = "Alex"

        ' Born on 1 June: 13 days on is too soon, 14 days on is allowed, two years on is too late.
        Assert.Equal({False, True, False}, {"14062017", "15062017", "01062019"}.Select(
            Function(s)
                frmAbsence.mecLeaveStart.Text = s
                Return CBool(Run(frmAbsence, "ValidateShPP"))
            End Function))
    End Sub

    ''' <summary>
    ''' Saves the twelve boxes of a year with twelve boxes into a new pay NI record, clears them and
    ''' shows the record again: the boxes as they come back. Box 7 is the total, (8 - 10) + (9 - 11).
    ''' </summary>
    Private Shared Function SavedAndShownAgain(ByVal vstrTaxYear As String, ByVal vstrBoxes() As String) As String()
        Dim frmBFNI As New frmBFNI
        Dim txtBoxes() As TextBox = {frmBFNI._txtBFNI_0, frmBFNI._txtBFNI_1, frmBFNI._txtBFNI_2, frmBFNI._txtBFNI_3,
            frmBFNI._txtBFNI_4, frmBFNI._txtBFNI_5, frmBFNI._txtBFNI_6, frmBFNI._txtBFNI_7, frmBFNI._txtBFNI_8,
            frmBFNI._txtBFNI_9, frmBFNI._txtBFNI_10, frmBFNI._txtBFNI_11}
        SetField(frmBFNI, "mobjPayNI", New VELRERIX.clsPayNI)

        For intBox As Integer = 0 To 11
            txtBoxes(intBox).Text = vstrBoxes(intBox)
        Next
        Assert.True(CBool(Run(frmBFNI, "SaveBFNI", vstrTaxYear)))
        For Each txtBox As TextBox In txtBoxes
            txtBox.Text = "0.00"
        Next
        Assert.True(CBool(Run(frmBFNI, "PopulateBFNI", vstrTaxYear)))
        Return txtBoxes.Select(Function(t) t.Text).ToArray()
    End Function

    <Fact>
    Public Sub BFNI_2011To2012_TheFiguresEnteredComeBackAfterSaving()
        Dim strBoxes() As String = {"5000.00", "1000.00", "200.00", "300.00", "400.00", "500.00", "600.00",
            "300.00", "150.00", "180.00", "10.00", "20.00"}

        Assert.Equal(strBoxes, SavedAndShownAgain("2011-2012", strBoxes))
    End Sub

    <Fact>
    Public Sub BFNI_2012To2013_TheFiguresEnteredComeBackAfterSaving()
        Dim strBoxes() As String = {"5000.00", "1000.00", "200.00", "300.00", "400.00", "500.00", "600.00",
            "300.00", "150.00", "180.00", "10.00", "20.00"}

        Assert.Equal(strBoxes, SavedAndShownAgain("2012-2013", strBoxes))
    End Sub

    <Fact>
    Public Sub BACS_CrownLineTakesADateAWeekAheadButNotTomorrow()
        Dim frmBACS As New frmBACS
        frmBACS.optBACSCrownLine.Checked = True

        ' A date more than 2 days ahead is what Crown Line asks for; tomorrow is too soon (the
        ' refusal's message box is closed).
        frmBACS.mecProcessing.Text = Today.AddDays(7).ToString("dd/MM/yyyy")
        Assert.True(CBool(Run(frmBACS, "ValidatemecProcessing")))
        frmBACS.mecProcessing.Text = Today.AddDays(1).ToString("dd/MM/yyyy")
        Assert.False(CBool(Run(frmBACS, "ValidatemecProcessing")))
    End Sub

    <Fact>
    Public Sub BenefitInKindType_ABlankAmountMadeGoodCountsAsNothingMadeGood()
        ' A new benefit of type Other: annual value 500.00, the amount made good left blank.
        Dim frmBenefit As New frmBenefitInKindType
        frmBenefit.Show()
        CType(frmBenefit.Controls.Find("cboBenefitInKindType", True)(0), ComboBox).SelectedValue = CInt(GalneRen.Payroll.Enums.BenefitsInKindType.Other).ToString
        frmBenefit.txtValue1.Text = "500.00"
        frmBenefit.txtValue2.Text = ""

        Assert.Equal(500.0, CDbl(Run(frmBenefit, "CalculateAnnualTaxableBenefit")))
        frmBenefit.Hide()
    End Sub

    <Fact>
    Public Sub BuildCompanyInvoice_TakesTheDiscountOnTheDiscountableItemsOnly()
        ' A 10% company discount; an item of 100.00 that takes no discount, then one of 100.00 that
        ' does. (The grid as the load fills it, with the two columns the sums read.)
        Dim frmInvoice As New frmBuildCompanyInvoice
        SetField(frmInvoice, "mdblDiscountPerc", 10.0)
        With frmInvoice.dgvInvoiceItems
            .Columns.Add("dblSubTotal", "Sub total")
            .Columns.Add("blnDiscountable", "Discountable")
            .Rows.Add(100.0, False)
            .Rows.Add(100.0, True)
        End With

        Run(frmInvoice, "CalculateAndSetTotals")

        Assert.Equal({"£200.00", "£10.00", "£190.00"}, {frmInvoice.lblSubTotal.Text, frmInvoice.lblDiscount.Text, frmInvoice.lblTotal.Text})
        frmInvoice.Dispose()
    End Sub

    <Fact>
    Public Sub BulkAddDed_FixNewAmountUnticksThePercentageAndFreesTheNewAmount()
        Dim frmBulk As New frmBulkAddDed
        frmBulk.Show()

        ' Amend by %age is ticked with a click (which locks the new amount), then Percentage of
        ' Salary is picked, then Fix new amount.
        frmBulk.optIncreaseOrDecrease.Checked = True
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frmBulk.chkPercentage, {EventArgs.Empty})
        frmBulk.optPercentageOfSalary.Checked = True
        frmBulk.optFixNewAmount.Checked = True

        ' A fixed new amount is no percentage, and it must be typed in.
        Assert.Equal(CheckState.Unchecked, frmBulk.chkPercentage.CheckState)
        Assert.True(frmBulk.txtNewAmount.Enabled)
        frmBulk.Hide()
    End Sub

End Class
