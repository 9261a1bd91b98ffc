Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    ''' <summary>Notes the caption of each modal window whose messages the program handles.</summary>
    Private Class BoxCaptions
        Implements IMessageFilter

        Public ReadOnly Captions As New HashSet(Of String)

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Dim frmBox As Form = TryCast(Control.FromHandle(m.HWnd), Form)
            If frmBox IsNot Nothing AndAlso frmBox.Modal Then Captions.Add(frmBox.Text)
            Return False
        End Function
    End Class

    <Fact>
    Public Sub BackProcessing_LeavingClosedFromAPeriodPaidOnAnotherFrequencyWarns()
        ' The employee is paid weekly now (W3, W2) but period 1 was paid monthly (M1). The warning
        ' comes before the pays are read (there is no database here, so the run stops there).
        Dim strTitle As String = "Back processing " & Guid.NewGuid().ToString("N")
        gobjGlobalData.ApplicationTitle = strTitle
        Dim objBoxes As New BoxCaptions
        Dim objData As VELRERIX.clsQTACBL = gobjVELRERIX
        gobjVELRERIX = New VELRERIX.clsQTACBL
        Dim frmCompanies As frmMain = TryCast(Application.OpenForms("frmMain"), frmMain)
        Dim blnOpened As Boolean = frmCompanies Is Nothing
        If blnOpened Then
            frmCompanies = New frmMain
            frmCompanies.Show()
        End If
        Dim strNode As String = frmCompanies.SelectedTreeViewNode
        Dim frmBack As New frmBackProcessing
        Application.AddMessageFilter(objBoxes)
        Try
            frmCompanies.SelectedTreeViewNode = "Com1"
            frmBack.cboBackTaxWM.Items.AddRange({New DataItem("13", "W3"), New DataItem("12", "W2"), New DataItem("11", "M1")})
            frmBack.cboBackTaxWM.SelectedIndex = 2
            frmBack.chkLeaveClosed.CheckState = CheckState.Checked
            SetField(frmBack, "mstrCurrentPayFreq", "W")

            Assert.ThrowsAny(Of Exception)(Sub() frmBack.ModificationSave())
        Finally
            Application.RemoveMessageFilter(objBoxes)
            frmCompanies.SelectedTreeViewNode = strNode
            If blnOpened Then frmCompanies.Dispose()
            frmBack.Dispose()
            gobjVELRERIX = objData
        End Try

        Assert.Contains(strTitle, objBoxes.Captions)
    End Sub

End Class
