Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' The main window's report menus, as far as they run without SQL Server: the report id a menu item
''' sets takes PrepareReport to its report's case, which asks for the report's selection criteria
''' before it reads the rows (that read needs the server). The program's state is global
''' (gobjGlobalData), so these run alone, after the other classes.
''' </summary>
<Collection("Report menus")>
Public Class ReportMenuTests

    ''' <summary>The captions of the modal windows the program showed.</summary>
    Private Shared ReadOnly mcolCaptions As New HashSet(Of String)

    Shared Sub New()
        CloseModalBoxes()
        ' The selection form shows error boxes over itself while it loads: each time, the top one is
        ' closed once its caption is noted, and the selection is cancelled as a user would (closing
        ' it checks its empty grouping boxes, which refuse).
        AddHandler Application.Idle,
            Sub(sender, e)
                Dim frmTop As Form = Nothing
                SyncLock mcolCaptions
                    For Each frmOpen As Form In Application.OpenForms
                        If frmOpen.Modal Then frmTop = frmOpen : mcolCaptions.Add(frmOpen.Text)
                    Next
                End SyncLock
                If TypeOf frmTop Is frmSelection Then
                    CType(frmTop, frmSelection)._cmdCancel_0.PerformClick()
                ElseIf frmTop IsNot Nothing Then
                    frmTop.Close()
                End If
            End Sub
    End Sub

    Public Sub New()
        gobjGlobalData = New clsGlobalData
        gobjGlobalData.CurrentVariant = New VELRERIX.clsVariant
        gobjGlobalData.CurrentCompany = New VELRERIX.clsCompany With {.TaxRef = "AB456"}
        gobjGlobalData.CurrentConfiguration = New VELRERIX.clsConfiguration
        gobjGlobalData.CurrentUser = New VELRERIX.clsUser
        gobjVELRERIX = New VELRERIX.clsQTACBL
    End Sub

    <Fact>
    Public Sub GlobalP11NIAndPS66Menus_AskForTheirReportsSelection()
        ' The PS66 report runs for the node chosen in the main screen's company tree.
        Dim frmCompanies As New frmMain
        frmCompanies.Show()
        frmCompanies.tvwCompany.SelectedNode = frmCompanies.tvwCompany.Nodes.Add("Com1", "Acme")
        Dim frmWindow As New frmMDI
        SyncLock mcolCaptions
            mcolCaptions.Clear()
        End SyncLock

        frmWindow.P11DeductionSheetNIToolStripMenuItem.PerformClick()
        frmWindow.P60PressureSealPS66ToolStripMenuItem.PerformClick()
        frmCompanies.Close()

        Assert.Contains("Selection Criteria for P11 NI Deduction Sheet", mcolCaptions)
        Assert.Contains("Selection Criteria for P60 Pressure Seal (PS66)", mcolCaptions)
    End Sub

    <Fact>
    Public Sub SelectionWhere_ComparesADateAsADate()
        Dim strWhere As String = ""
        BuildSQLWhereCondition("01/01/2018", VELRERIX.modEnums.qgFieldValueType.qgDateField, "tblPay.dtmPayDate", strWhere, "<=")

        Assert.Equal(" WHERE CAST(tblPay.dtmPayDate AS DATETIME) <= ( CAST('01/01/2018' AS DATETIME))", strWhere)
    End Sub

End Class

<CollectionDefinition("Report menus", DisableParallelization:=True)>
Public Class ReportMenusCollection
End Class
