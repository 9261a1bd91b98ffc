Imports System.ComponentModel
Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub FBIP35_LeavingTheSPPRecoveredBoxAddsItToTheStatutoryPaymentsRecovered()
        ' A return with every amount at 0.00; 150.00 of SPP recovered is typed in and the box left.
        Dim frmP35 As New frmFBIP35
        Dim colControls As New Stack(Of Control)({frmP35})
        Do While colControls.Count > 0
            Dim ctlThis As Control = colControls.Pop()
            If TypeOf ctlThis Is TextBox Then ctlThis.Text = "0.00"
            For Each ctlChild As Control In ctlThis.Controls
                colControls.Push(ctlChild)
            Next
        Loop
        frmP35.txtOSPPRecovered.Text = "150.00"

        Run(frmP35, "txtSPPRecovered_Validating", frmP35.txtOSPPRecovered, New CancelEventArgs)

        Assert.Equal("150.00", frmP35.txtStatutoryPaymentsRec.Text)
        frmP35.Dispose()
    End Sub

End Class
