Imports System.Reflection
Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' The sums the benefit-in-kind and invoice screens work out from what is on screen before they
''' save it: the annual taxable benefit of a benefit in kind, and an invoice's discount and total.
''' With no SQL Server the screens are given their values here, as a user or the load would.
''' </summary>
<Collection("Program state")>
Public Class BenefitAndInvoiceTests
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
        ' As Sub Main sets it: the screens show through it what they catch, and carry on.
        gobjMessage = New NORMEVEX.Message.clsMessage
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        gobjMessage = Nothing
    End Sub

    ''' <summary>Calls one of the form's own (private) routines, as its Save does.</summary>
    Private Shared Function Run(ByVal vobjForm As Form, ByVal vstrMethod As String) As Object
        Return vobjForm.GetType().GetMethod(vstrMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(vobjForm, Nothing)
    End Function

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
        GetType(frmBuildCompanyInvoice).GetField("mdblDiscountPerc", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(frmInvoice, 10.0)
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

End Class
