' Declares the pension fund form's controls and the private fields that hold its state between
' events. The constructor builds the base form first and then lays out the controls through
' InitializeComponent. Dispose releases the designer's component container only on an explicit
' dispose, then always passes control to the base form. The remaining fields hold company, pension
' fund, general ledger, beneficiary, AE group and payment source objects, plus flags that track
' dirty, populated and changed state.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmPensionMaintenance
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The base form must exist before InitializeComponent adds controls to it.
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is False when the call comes from the finalizer, where other managed objects
        ' such as the container may already be finalised, so they are released only on an explicit
        ' Dispose.
        If Disposing Then
            ' The container stays Nothing when the designer created no components that need one,
            ' so it is checked before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This runs whatever the flag's value, so the form's own resources are released on both
        ' paths.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' These six options form Er and Ee pairs, one pair for each basis: between LEL and UEL,
    ''' between LEL and UAP, and gross less basic rate tax.
    ''' </summary>
    Public WithEvents chkErBetweenLELandUEL As System.Windows.Forms.CheckBox
    Public WithEvents chkEeBetweenLELandUEL As System.Windows.Forms.CheckBox
    Public WithEvents chkErBetweenLELandUAP As System.Windows.Forms.CheckBox
    Public WithEvents chkEeBetweenLELandUAP As System.Windows.Forms.CheckBox
    Public WithEvents chkErGrossLessBasicRateTax As System.Windows.Forms.CheckBox
    Public WithEvents chkEeGrossLessBasicRateTax As System.Windows.Forms.CheckBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents txtPensionFundName As System.Windows.Forms.TextBox
    Public WithEvents txtPensionSchemeReference As System.Windows.Forms.TextBox
    Public WithEvents cboGLCode As System.Windows.Forms.ComboBox
    Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents _optECONSCONSelection_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optECONSCONSelection_0 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdAddPaymentSource As System.Windows.Forms.Button
    Friend WithEvents cmdAddAEGroup As System.Windows.Forms.Button
    Friend WithEvents cboPaymentSource As System.Windows.Forms.ComboBox
    Friend WithEvents cboAEGroup As System.Windows.Forms.ComboBox
    Friend WithEvents chkUsePensionAPI As System.Windows.Forms.CheckBox
    Friend WithEvents cboEmployeeReferenceTypeForComms As System.Windows.Forms.ComboBox
    Friend WithEvents lblEmployeeReferenceTypeForComms As System.Windows.Forms.Label

    Const mstr_MODULE_NAME As String = "frmPensionMaintenance"
    Const mbln_DEBUG_MODE As Boolean = False


    Private mobjCompany As VELRERIX.clsCompany
    Private mcolCompanys As VELRERIX.clsCompanys
    Private mobjPensionFund As VELRERIX.clsPensionFund
    Private mcolPensionFunds As VELRERIX.clsPensionFunds
    Private mcolGeneralLedgers As VELRERIX.clsGeneralLedgers
    Private mlngCurrentPensionFund As Integer
    Private mblnRecordUpdated As Boolean
    Private mlngPKCompany As Integer
    Private mlngPKCompanySaved As Integer
    Private mrstCompanys As ADODB.Recordset
    Private mblnDirty As Boolean
    Private mblnPopulated As Boolean
    Private mlngModificationMode As modEnums.qgModificationModeEnum
    Private mlngStartPKCompany As Integer

    Private mcolBeneficiarys As VELRERIX.clsBeneficiarys

    Private mblnSalaryExchangeChanged As Boolean

    ''' <summary>
    ''' Set by a tax relief option's CheckedChanged, so the click that caused it does not run it again.
    ''' </summary>
    Private mblnTaxReliefChanged As Boolean

    Private mcolAEGroups As VELRERIX.clsAEGroups

    Private mcolPaymentSources As VELRERIX.clsPaymentSources

    ''' <summary>
    ''' Set to False explicitly, so each new form instance starts with this flag cleared.
    ''' </summary>
    Private mblnPensionSyncScopeSubmitted As Boolean = False

End Class
