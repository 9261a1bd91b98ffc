' Declares the designer-managed half of a partial Friend class derived from Form, holding the
' controls and common dialogs of the main window together with a small set of private state
' fields. Because the class is marked Partial, these declarations merge with every other Partial
' frmMDI declaration in the same assembly into a single type, so each member here is reachable
' from code in any part of it. Menu items, separators and the toolbar are declared WithEvents, so
' handlers can bind to them through Handles clauses, while the common dialogs are plain Public
' fields. The private variables hold their type defaults (zero, False or Nothing) until code
' assigns them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Public, so any code holding a reference to the form can read or replace this tooltip. It is
    ''' not WithEvents, so its events can only be handled by wiring them with AddHandler.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The five common dialogs below share the same rule: they are Public fields without
    ''' WithEvents. Each is a separate framework dialog that is shown on demand, and the chosen
    ''' file, font, colour or printer settings are read back from the instance afterwards.
    ''' </summary>
    Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    Public CommonDialog1Font As System.Windows.Forms.FontDialog
    Public CommonDialog1Color As System.Windows.Forms.ColorDialog
    Public CommonDialog1Print As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' For each WithEvents field, assigning a new object detaches every Handles-bound handler from
    ''' the old instance and attaches it to the new one. Setting such a field to Nothing therefore
    ''' silently stops its click handling.
    ''' </summary>
    Friend WithEvents SetTALMEVIKSystemDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRetrieveWorkerChangesLegalAndGeneral As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAEPeoplesPension As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAEPeoplesPensionMemAndConts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRetrieveWorkerChangesPeoplesPension As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators only draw a divider between neighbouring menu items and raise no click events
    ''' that need handling.
    ''' </summary>
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GlobalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NestSubmissionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAEGlobalEnrolWorkers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAEGlobalUpdateContributions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPeoplesPensionCSVExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StandardLifeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScottishWidowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAutomatedReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutomatedReportsConfigure As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutomatedReportsProcess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PastelMigrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAutomatedReports2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutomatedReports2_Configure As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutomatedReports2_Process As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageDBAccountsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBureauSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageBureauAccountLoginsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAESmartPension As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreatePensionSchemeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubmitMembersContributionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetrieveWorkerChangesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInvoicing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvoiceDashboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBuildInvoice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConfigureCompanyInvoices As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutoEnrolmentControlCentre As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BackProcessCompanyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInvoicingRegularCharges As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparatorAEReenrolment As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuReportsAESelectReEnrolment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAEHealthCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Unlike the fields around it, this is a ToolStrip container rather than a single item. Clicks
    ''' on its buttons surface through its ItemClicked event or through each button's own Click
    ''' event.
    ''' </summary>
    Friend WithEvents ToolStripModern As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuAviva As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAvivaSubmitNewMembers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAvivaSubmitContributions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAvivaRetrieveWorkerChanges As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmailP60ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportFromFPSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPayPeriodBenefitsInKindSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPayPeriodBenefitsInKindDetailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApproveForPaymentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCompanyEmailMessageManagement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDatabaseEmailMessageManagement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpliftPercentagesForToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetrieveResponsesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GenderPayGapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearPortalLockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPayPeriodSynchronise As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPayPeriodSynchronisePayslips As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPayPeriodSynchroniseP45s As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuYearEndSynchronise As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuYearEndSynchroniseP60s As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSynchroniseCompany As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSyncGlobal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSyncTalmevikInternalFeatures As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadNewRecordsFromPortalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcessUpdatesFromPortalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Despite the prefix, this field's declared type is ToolStripMenuItem, so it behaves like the
    ''' other menu entries and not like a form.
    ''' </summary>
    Friend WithEvents frmUploadPortalRecordsPendingSync As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSynchroniseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AEUpliftExceptionReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompanyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGlobaReportsUpliftAEPercentages As System.Windows.Forms.ToolStripMenuItem

#Region "Module Constants"
    ''' <summary>
    ''' Being Const, the value is fixed at compile time and cannot change at run time. Private scope
    ''' still lets every Partial part of this class use it.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "frmMDI"
    ''' <summary>
    ''' Also a compile-time Private constant that holds the fixed text "Installed".
    ''' </summary>
    Private Const mstr_INSTALLED_KEY As String = "Installed"
#End Region
#Region "Private Module Variables"
    ''' <summary>
    ''' Declared as a 32-bit Integer, so it holds whole numbers only and reads as 0 until it is
    ''' first assigned.
    ''' </summary>
    Private mlngTaxYear As Integer
    ''' <summary>
    ''' Starts as False, so any check of it before code sets it to True takes the False path.
    ''' </summary>
    Private mblnPopulated As Boolean
    ''' <summary>
    ''' Until assigned, this enum-typed field holds the underlying value 0. That value is whichever
    ''' member of qgModificationModeEnum equals 0, or an unnamed 0 if no member does.
    ''' </summary>
    Private mlngModificationMode As qgModificationModeEnum

    ''' <summary>
    ''' Both strings start as Nothing. In Visual Basic's = and &lt;&gt; string comparisons, Nothing
    ''' compares equal to a zero-length string, but calling an instance method such as Length on it
    ''' throws.
    ''' </summary>
    Private mstrCompanyName As String
    Private mstrDateSeparator As String

    ''' <summary>
    ''' An Integer counter that starts at 0 and persists for the lifetime of the form instance, so a
    ''' value stored here is still there on later reads.
    ''' </summary>
    Private mlngLastPensionExportMenuCount As Integer
#End Region
End Class
