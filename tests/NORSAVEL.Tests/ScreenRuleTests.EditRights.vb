Imports System.Reflection
Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' What a screen lets the user change: the year-end totals for a user without edit rights, and
''' a general ledger code the company may not change.
''' </summary>
Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub EOYTotals_AUserWithoutEditRightsGetsNoSaveAfterChangingAnAmount()
        gobjGlobalData.CurrentUserCompany = New VELRERIX.clsUserCompany
        gobjGlobalData.CurrentUserCompany.CompanyEdit = False
        Dim frmTotals As New frmEOYTotals
        frmTotals.Populated = True

        ' An amount is typed into the loaded form.
        frmTotals.txtCIS.Text = "100.00"

        Assert.False(frmTotals.cmdSave.Enabled)
        frmTotals.Dispose()
    End Sub

    <Fact>
    Public Sub DivDepLoc_AGLCodeTheCompanyMayNotChangeKeepsItsBoxesLocked()
        ' A stored GL code marked not modifiable, shown for update in a company whose GL codes
        ' are 6 characters long.
        Dim frmDivDepLoc As New frmDivDepLoc
        Dim objCompany As New VELRERIX.clsCompany
        objCompany.GLCodeEventLength = 6
        Dim objGeneralLedger As New VELRERIX.clsGeneralLedger
        objGeneralLedger.Modifiable = False
        SetField(frmDivDepLoc, "mobjCompany", objCompany)
        SetField(frmDivDepLoc, "mobjGeneralLedger", objGeneralLedger)
        frmDivDepLoc.ModificationMode = VELRERIX.qgModificationModeEnum.qgModificationModeUpdate

        Dim mthEnableRecord As MethodInfo = GetType(frmDivDepLoc).GetMethod("EnableRecord", BindingFlags.NonPublic Or BindingFlags.Instance)
        Run(frmDivDepLoc, "EnableRecord", [Enum].ToObject(mthEnableRecord.GetParameters()(0).ParameterType, 3))

        Assert.Equal({False, False}, {frmDivDepLoc.txtGLCode.Enabled, frmDivDepLoc.txtGLCodeDescription.Enabled})
        frmDivDepLoc.Dispose()
    End Sub

End Class
