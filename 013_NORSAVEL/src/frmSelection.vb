' Declares the controls and per-instance state of a Windows Forms selection dialog, and supplies
' its constructor and cleanup. The constructor calls InitializeComponent to build the controls.
' Dispose releases the components container only on an explicit dispose, then always hands off to
' the base form.
Imports VELRERIX

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmSelection
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets event handlers for these dialogs and controls bind through Handles clauses.
    ''' </summary>
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents txtP45Msg1 As System.Windows.Forms.TextBox
    Friend WithEvents txtP45Msg2 As System.Windows.Forms.TextBox
    Friend WithEvents txtP45Msg3 As System.Windows.Forms.TextBox
    Friend WithEvents txtP45Msg4 As System.Windows.Forms.TextBox
    Friend WithEvents chkSubmitRTI As System.Windows.Forms.CheckBox
    Friend WithEvents chkVSIPS As System.Windows.Forms.CheckBox
    Friend WithEvents lblDueDate As System.Windows.Forms.Label
    Friend WithEvents cmdDeselectAll As System.Windows.Forms.Button
    Friend WithEvents chkCreateRTIFPSGlobalPayslip As System.Windows.Forms.CheckBox
    Friend WithEvents chkCreateRTIEPSAfterP32Report As System.Windows.Forms.CheckBox
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents fraEmailMessage As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAddEmailMessage As System.Windows.Forms.Button
    Friend WithEvents cboEmailMessage As System.Windows.Forms.ComboBox
    Friend WithEvents chkPopulatePaidToHMRCAutomatically As System.Windows.Forms.CheckBox

    Private Const mstr_MODULE_NAME As String = "frmSelection"

    Private mblnCancelled As Boolean
    ''' <summary>
    ''' Holds a modEnums.qgPayFrequency enumeration value despite its str prefix.
    ''' </summary>
    Private mstrPayFrequency As modEnums.qgPayFrequency

    Private mlngStartDate As Integer
    Private mblnPopulated As Boolean
    Private mobjCompany As VELRERIX.clsCompany
    Private mcolCompanys As VELRERIX.clsCompanys
    Private mlngControlIndex As Integer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only for an explicit Dispose call, not finalization, so only then are
        ' managed components released.
        If Disposing Then
            ' components is Nothing when the container was never created, so this guard avoids a
            ' null reference.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so the base form always releases its own resources.
        MyBase.Dispose(Disposing)
    End Sub

End Class
