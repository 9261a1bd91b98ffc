Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub MoreInfo_2011To2012_CarriedForwardBox2AddsThePeriodAndAdditionalPayEarnings()
        ' This period's earnings sit in the 2011-2012 bands (LEL to ST, ST to PT), and the additional
        ' pay adds some more; nothing is brought forward.
        Dim frmCompanies As frmMain = TryCast(Application.OpenForms("frmMain"), frmMain)
        Dim blnOpened As Boolean = frmCompanies Is Nothing
        If blnOpened Then
            frmCompanies = New frmMain
            frmCompanies.Show()
        End If
        Dim objPAYEData As clsPAYEData = frmCompanies.PAYEDATA
        Dim frmDetails As New frmMoreInfo
        Try
            frmCompanies.PAYEDATA = New clsPAYEData
            frmCompanies.PAYEDATA.LELtoSecTEarnings = 1000
            frmCompanies.PAYEDATA.SecTtoPriTEarnings = 50
            frmDetails.AdditionalPayNI = New VELRERIX.clsPayNI
            frmDetails.AdditionalPayNI.LELToSecTEarn = 200
            For intBox As Integer = 0 To 12
                frmDetails.txtBFNI(intBox).Text = "0.00"
            Next
            frmDetails._txtBFNI_13.Text = "0.00"

            Run(frmDetails, "PopulateCFNI", "2011-2012")

            Assert.Equal("1250.00", frmDetails.txtCFNI(1).Text)
        Finally
            frmCompanies.PAYEDATA = objPAYEData
            If blnOpened Then frmCompanies.Close()
            frmDetails.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub PriceListBand_SavingABandThatCouldNotBeLoadedSaysSoAndSavesNothing()
        ' An existing band (key 5) whose row did not load (there is no database here); the user
        ' fills in the boxes and saves.
        Dim frmBand As New frmManagePriceListBand
        Try
            frmBand.FKPriceListBand = 5
            frmBand.FKPriceList = 1
            frmBand.txtName.Text = "Band A"
            frmBand.txtFrom.Text = "1"
            frmBand.txtTo.Text = "10"
            frmBand.txtRate.Text = "2.50"

            Run(frmBand, "btnSave_Click", Nothing, EventArgs.Empty)

            Assert.Equal("The price list band could not be loaded", frmBand.Controls.Find("lblNotificationDescription", True)(0).Text)
        Finally
            frmBand.Dispose()
        End Try
    End Sub

End Class
