Partial Class frmSelection
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents _optCTCode_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optCTCode_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optCTCode_2 As System.Windows.Forms.RadioButton
    Public WithEvents fraCTtaxcode As System.Windows.Forms.GroupBox
    Public WithEvents cmdInverseSelection As System.Windows.Forms.Button
    Public WithEvents cmdSelectAll As System.Windows.Forms.Button
    Public WithEvents fraCompanySel As System.Windows.Forms.GroupBox
    Public WithEvents lstCompany As System.Windows.Forms.ListBox
    Public WithEvents fraCompany As System.Windows.Forms.GroupBox
    Public WithEvents cboNiCodeLetter As System.Windows.Forms.ComboBox
    Public WithEvents fraNiCode As System.Windows.Forms.GroupBox
    Public WithEvents txtPayAmount As System.Windows.Forms.TextBox
    Public WithEvents _optCalcType_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optCalcType_1 As System.Windows.Forms.RadioButton
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents fraPayLimit As System.Windows.Forms.GroupBox
    Public WithEvents txtPayExceptionAmount As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents fraPayException As System.Windows.Forms.GroupBox
    Public WithEvents txtChequeNumber As System.Windows.Forms.TextBox
    Public WithEvents _optStatus_4 As System.Windows.Forms.RadioButton
    Public WithEvents _optStatus_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optStatus_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optStatus_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optStatus_0 As System.Windows.Forms.RadioButton
    Public WithEvents fraStatus As System.Windows.Forms.GroupBox
    Public WithEvents mecJoinFrom As System.Windows.Forms.MaskedTextBox
    Public WithEvents MecJoinTo As System.Windows.Forms.MaskedTextBox
    Public WithEvents lblDateTo As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents fraJoinDate As System.Windows.Forms.GroupBox
    Public WithEvents mecSelectionDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents fraSelectionDate As System.Windows.Forms.GroupBox
    Public WithEvents cboGroupbylvl1 As System.Windows.Forms.ComboBox
    Public WithEvents cboGroupbylvl2 As System.Windows.Forms.ComboBox
    Public WithEvents cboGroupbylvl3 As System.Windows.Forms.ComboBox
    Public WithEvents _lblGroupBylvl_0 As System.Windows.Forms.Label
    Public WithEvents _lblGroupBylvl_1 As System.Windows.Forms.Label
    Public WithEvents _lblGroupBylvl_2 As System.Windows.Forms.Label
    Public WithEvents fraselection As System.Windows.Forms.GroupBox
    Public WithEvents _optPayFrequency_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayFrequency_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayFrequency_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayFrequency_4 As System.Windows.Forms.RadioButton
    Public WithEvents fraPayFrequency As System.Windows.Forms.GroupBox
    Public WithEvents cboStart As System.Windows.Forms.ComboBox
    Public WithEvents cboEnd As System.Windows.Forms.ComboBox
    Public WithEvents _lblTaxPeriod_0 As System.Windows.Forms.Label
    Public WithEvents _lblTaxPeriod_1 As System.Windows.Forms.Label
    Public WithEvents fraTaxPeriods As System.Windows.Forms.GroupBox
    Public WithEvents chkSummary As System.Windows.Forms.CheckBox
    Public WithEvents cboFontSize As System.Windows.Forms.ComboBox
    Public WithEvents lblSummary As System.Windows.Forms.Label
    Public WithEvents fraFontSize As System.Windows.Forms.GroupBox
End Class
