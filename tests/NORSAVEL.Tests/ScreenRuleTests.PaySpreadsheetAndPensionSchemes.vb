Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub PayHistory_EscapeClosesTheScreenAndDoesNotDelete()
        Using frmHistory As New frmPayHistory
            ' Escape clicks the form's cancel button; Delete must not close the screen by itself.
            Assert.Same(frmHistory.cmdClose, frmHistory.CancelButton)
            Assert.Equal(DialogResult.None, frmHistory.cmdDelete.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub PaymentSource_AnEditedSourceChosenFromTheListIsSavedAsAnUpdate()
        Using frmSource As New frmPaymentSource
            frmSource.lst.Items.AddRange({"Bank", "Cash"})
            frmSource.Populated = True
            frmSource.Dirty = False

            ' The user picks a source in the list and changes its name.
            frmSource.lst.SelectedIndex = 1
            frmSource.txtPaymentSource.Text = "Cash box"

            Assert.Equal(CInt(VELRERIX.qgModificationModeEnum.qgModificationModeUpdate), frmSource.ModificationMode)
        End Using
    End Sub

    <Fact>
    Public Sub PensionMaintenance_AFundWithTheMaximumAndNICBoxesLeftEmptyCanBeSaved()
        Using frmPension As New frmPensionMaintenance
            frmPension.txtMaxContribution.Text = ""
            frmPension.txtNICReinvestment.Text = ""
            Dim objFund As New VELRERIX.clsPensionFund

            Assert.True(CBool(Run(frmPension, "CopyControlsToPensionFundObject", objFund)))
            Assert.Equal(0.0, objFund.MaximumContribution)
            Assert.Equal(0.0, objFund.ErNICReinvestment)
        End Using
    End Sub

End Class
