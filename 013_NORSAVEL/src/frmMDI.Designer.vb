Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents tbrMain_Exit As System.Windows.Forms.ToolStripButton
    Public WithEvents tbrMain_LoadEmployee As System.Windows.Forms.ToolStripButton
    Public WithEvents tbrMain_OpenandPayEmployee As System.Windows.Forms.ToolStripButton
    Public WithEvents tbrMain_CloseEmployee As System.Windows.Forms.ToolStripButton
    Public WithEvents tbrMain_EmployeeMaintenance As System.Windows.Forms.ToolStripButton
    Public WithEvents tbrMain_AbsenceRecording As System.Windows.Forms.ToolStripButton
    Public WithEvents tbrMain_Payslips As System.Windows.Forms.ToolStripButton
    Public WithEvents tbrMain_Section As System.Windows.Forms.ToolStripButton
    Public WithEvents tbrMain As System.Windows.Forms.ToolStrip
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents mnuAdmin As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuAdminDataConversion As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuAdminPersonnelManager As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuAdminPurge As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuBatchMaintenance As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuCompany As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuCompanyBulk As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuCompanyIR As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuCompanySections As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuEmployeeMaintenance As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuFBI As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuFile As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuGlobaReports As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuGlobalExceptionReports As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuHelp As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuMessage As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuMessageReports As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuPopupEmployeePrintYearEnd As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuProExports As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuProReports As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuReportPayandBillReports As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuStatusReports As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents _mnuFile_3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileMenu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCompany_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCompany_2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _mnuCompany_3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCompany_4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _mnuCompany_5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCompany_6 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCompany_7 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCompany_8 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _mnuCompanyBulk_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCompanyBulk_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCompanyBulkPassword As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCompanyBulk_4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCompanyBulk_5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCompanyBulk_6 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCompany_9 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCompany_10 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _mnuCompany_11 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCompany_12 As System.Windows.Forms.ToolStripSeparator
End Class
