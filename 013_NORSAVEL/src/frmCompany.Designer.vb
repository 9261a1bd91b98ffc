Option Strict Off
Option Explicit On
Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    Private mintPayPeriodPRPTypeNew As GalneRen.AutoEnrolment.Enums.PayPeriodPRPType = 1 '#454 default returning period to monthly for compatibility with non-auto-enrolment accounts
    Private mintPayPeriodPRPTypeOriginal As GalneRen.AutoEnrolment.Enums.PayPeriodPRPType = 1

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents cmdDivDepLocGL As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmdGLCodes As System.Windows.Forms.Button
    Public WithEvents cmdAdditionsDeductions As System.Windows.Forms.Button
    Public WithEvents lstCompany As System.Windows.Forms.ListBox
    Public WithEvents cmdAddNew As System.Windows.Forms.Button
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents cmdUndo As System.Windows.Forms.Button
    Public WithEvents cmdLogoBrowse As System.Windows.Forms.Button
    Public WithEvents txtLogo As System.Windows.Forms.TextBox
    Public WithEvents _optCosting_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optCosting_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optCosting_0 As System.Windows.Forms.RadioButton
    Public WithEvents fraCostings As System.Windows.Forms.GroupBox
    Public WithEvents cboSection As System.Windows.Forms.ComboBox
    Public WithEvents txtDescription As System.Windows.Forms.TextBox
    Public WithEvents txtClientNumber As System.Windows.Forms.TextBox
    Public WithEvents chkAllowHolAccRelease As System.Windows.Forms.CheckBox
    Public WithEvents chkIncStatPayinHolCredits As System.Windows.Forms.CheckBox
    Public WithEvents chkDisableHolCredWarning As System.Windows.Forms.CheckBox
    Public WithEvents txtGPLimit As System.Windows.Forms.TextBox
    Public WithEvents txtHolidayGPPer As System.Windows.Forms.TextBox
    Public WithEvents lblGPLimit As System.Windows.Forms.Label
    Public WithEvents lblHolidayGPPer As System.Windows.Forms.Label
    Public WithEvents fraHolCredits As System.Windows.Forms.GroupBox
    Public WithEvents cmdGeneralMoveNext As System.Windows.Forms.Button
    Public WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Public WithEvents _chkDisplay_0 As System.Windows.Forms.CheckBox
    Public WithEvents _chkDisplay_1 As System.Windows.Forms.CheckBox
    Public WithEvents txtStaffNumberLength As System.Windows.Forms.TextBox
    Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents mecDateCessation As System.Windows.Forms.MaskedTextBox
    Public WithEvents imgLogo As System.Windows.Forms.PictureBox
    Public WithEvents lblLogo As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents lblSection As System.Windows.Forms.Label
    Public WithEvents lblClientNumber As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_28 As System.Windows.Forms.Label
    Public WithEvents fraGeneral As System.Windows.Forms.Panel
    Public WithEvents _tabCompany_TabPage0 As System.Windows.Forms.TabPage
#End Region
End Class
