' Holds the data-access state and designer controls for a payroll form about automated reports.
' The connection string is read when the form is created, and the designer controls exist only
' after the constructor has run. Dispose releases the designer's component container and then the
' base form.
Imports GalneRen.Payroll
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmGlobalAutomatedReportsProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers run when the instance is created, so gobjGlobalData must already be set
    ''' or construction throws a NullReferenceException.
    ''' </summary>
    Private mstrConnection As String = gobjGlobalData.ConnectionString
    ''' <summary>
    ''' Each form instance starts with its own empty DataSet.
    ''' </summary>
    Private data As New DataSet()
    Private connection As SqlClient.SqlConnection
    Private masterDataAdapter As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' A SqlCommandBuilder derives insert, update and delete commands from its adapter's select
    ''' command, so it depends on the adapter above.
    ''' </summary>
    Private commandbuilder As SqlClient.SqlCommandBuilder
    ''' <summary>
    ''' With no As clause this field is typed Object and holds a boxed False.
    ''' </summary>
    Private mblnPopulated = False
    ''' <summary>
    ''' Starts as Nothing, so the list must be created before anything is added to it.
    ''' </summary>
    Private mlsCompanyAttachmentLocations As List(Of String)
    Private mblnPayslipReport As Boolean = False
    Private mobjSelection As clsSelectionActivity

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent assigns them, so no
    ''' code may touch controls before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if disposing the components throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles attach automatically whenever a control is
    ''' assigned to the field.
    ''' </summary>
    Friend WithEvents pnlHeading_ph1 As System.Windows.Forms.Panel
    Friend WithEvents pnlStep1 As System.Windows.Forms.Panel
    Friend WithEvents pnlStep2 As System.Windows.Forms.Panel
    Friend WithEvents lstCompanies As System.Windows.Forms.ListBox
    Friend WithEvents pnlStep3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lblPayPeriod As System.Windows.Forms.Label
    Friend WithEvents cboStart As System.Windows.Forms.ComboBox
    Friend WithEvents radFourWeekly As System.Windows.Forms.RadioButton
    Friend WithEvents radTwoWeekly As System.Windows.Forms.RadioButton
    Friend WithEvents radMonthly As System.Windows.Forms.RadioButton
    Friend WithEvents radWeekly As System.Windows.Forms.RadioButton
    Friend WithEvents lblPeriodSending As System.Windows.Forms.Label
    Friend WithEvents dgvAutomatedReports As System.Windows.Forms.DataGridView
    Friend WithEvents lblSelectCompanies As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents radAllReports As System.Windows.Forms.RadioButton
    Friend WithEvents radCheckingReports As System.Windows.Forms.RadioButton
    Friend WithEvents radFinalisedReport As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlContainer As System.Windows.Forms.Panel
    Friend WithEvents pnlNotification As System.Windows.Forms.Panel
    Friend WithEvents lnkNotificationDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblFirstElement As System.Windows.Forms.Label
    Friend WithEvents cboSection As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboEnd As System.Windows.Forms.ComboBox
    Friend WithEvents radAnnually As System.Windows.Forms.RadioButton
    Friend WithEvents radHalfYearly As System.Windows.Forms.RadioButton
    Friend WithEvents radQuarterly As System.Windows.Forms.RadioButton
End Class
