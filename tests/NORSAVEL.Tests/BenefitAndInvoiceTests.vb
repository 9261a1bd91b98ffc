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

End Class
