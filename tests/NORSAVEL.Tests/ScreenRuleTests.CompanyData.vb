Imports System.Reflection
Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    ''' <summary>
    ''' A new AE letter is saved for one pension fund, another fund is picked and its letter saved:
    ''' both letters wait for the company save, which writes what is staged.
    ''' </summary>
    <Fact>
    Public Sub Company_ALetterSavedForOneFundIsStillStagedAfterAnotherFundsLetterIsSaved()
        Dim frmCo As New frmCompany
        SetField(frmCo, "mobjCompany", New VELRERIX.clsCompany)
        frmCo.ModificationModeAELetter = VELRERIX.modEnums.qgModificationModeEnum.qgModificationModeInsert
        frmCo.cboAELetterPension.Items.AddRange({New DataItem("0", "(None)"), New DataItem("11", "Fund A"), New DataItem("12", "Fund B")})
        For Each cboContact As ComboBox In {frmCo.cboGeneralAEQueries, frmCo.cboSignatoryAELetters, frmCo.cboEmpOptOut, frmCo.cboEmpOptIn}
            cboContact.Items.Add(New DataItem("5", "Pat Jones"))
            cboContact.SelectedIndex = 0
        Next
        frmCo.txtHowToOptInNewEmp.Text = "Write to us"
        frmCo.txtHowToOptOut.Text = "Use the form"

        frmCo.cboAELetterPension.SelectedIndex = 1
        Run(frmCo, "SaveAELetters")
        frmCo.cboAELetterPension.SelectedIndex = 2
        Run(frmCo, "SaveAELetters")

        Dim colStaged As VELRERIX.clsCompanyAELetterss = CType(GetType(frmCompany).GetField("mcolSavedCompanyAELetterss", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frmCo), VELRERIX.clsCompanyAELetterss)
        Assert.Equal({11L, 12L}, colStaged.CollectionObj.Cast(Of VELRERIX.clsCompanyAELetters).Select(Function(o) CLng(o.FKPensionFund)))
        frmCo.Dispose()
    End Sub

    ''' <summary>The company section combo loses its selection on a populated company screen.</summary>
    <Fact>
    Public Sub Company_TheSectionComboLeftWithNoSelectionDoesNotFail()
        Dim frmCo As New frmCompany
        frmCo.cboSection.Items.Add(New DataItem("3", "North"))
        frmCo.cboSection.SelectedIndex = 0
        frmCo.Populated = True

        frmCo.cboSection.SelectedIndex = -1

        Assert.Equal(-1, frmCo.cboSection.SelectedIndex)
        frmCo.Dispose()
    End Sub

    ''' <summary>
    ''' Save on the company sections screen when the database cannot be reached: the failure is
    ''' shown (the box is closed), not thrown out of the click.
    ''' </summary>
    <Fact>
    Public Sub CompSection_ASaveThatFailsIsShownNotThrownFromTheClick()
        Dim frmSection As New frmCompSection

        Run(frmSection, "cmdSave_Click", frmSection.cmdSave, EventArgs.Empty)

        frmSection.Dispose()
    End Sub

End Class
