Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub Printer_TheFirstPaperBinAndSizeInTheListAreSavedForTheSession()
        ' From the file menu the user picks the first bin (Upper, 1) and the first size (Letter, 1)
        ' in the lists, with Default duplex, and saves.
        Dim frmSetup As New frmPrinter
        Try
            frmSetup.CallFromFileMenu = True
            frmSetup.cboPaperBin.Items.AddRange({New DataItem("1", "Upper"), New DataItem("2", "Lower")})
            frmSetup.cboPapersize.Items.AddRange({New DataItem("1", "Letter"), New DataItem("9", "A4")})
            frmSetup.cboDuplex.Items.Add(New DataItem("Default {-1}", "Default"))
            frmSetup.cboPaperBin.SelectedIndex = 0
            frmSetup.cboPapersize.SelectedIndex = 0
            frmSetup.cboDuplex.SelectedIndex = 0

            Run(frmSetup, "cmdSave_Click", Nothing, EventArgs.Empty)

            Assert.Equal({"1", "1"}, {gobjGlobalData.PaperBin, CStr(gobjGlobalData.PaperSizeName)})
        Finally
            frmSetup.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub PortalDownloadNewRecords_TwoOfAPageTickedAfterAllRowsEarlierTakesOnlyTheTickedRows()
        ' The user took all rows in the selection dialog before; now 2 of 3 new records are ticked
        ' with 25 to a page, and Accept is clicked.
        Dim frmDownload As New frmPortalDownloadNewRecords
        Try
            CType(frmDownload.Controls.Find("cboPageSize", True)(0), ComboBox).SelectedIndex = 0
            frmDownload.dgvTempNewRecord.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "colSelect"})
            frmDownload.dgvTempNewRecord.Rows.Add(3)
            frmDownload.dgvTempNewRecord.Rows(0).Cells("colSelect").Value = True
            frmDownload.dgvTempNewRecord.Rows(2).Cells("colSelect").Value = True
            frmDownload.SyncSelection = GalneRen.Payroll.Enums.SyncSelection.AllRows

            Run(frmDownload, "OpenSelectionForm")

            Assert.Equal(GalneRen.Payroll.Enums.SyncSelection.SelectedRows, frmDownload.SyncSelection)
        Finally
            frmDownload.Dispose()
        End Try
    End Sub

End Class
