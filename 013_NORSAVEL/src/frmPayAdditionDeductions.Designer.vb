Partial Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form

    Private mlngTaxCreditIndex(2) As Integer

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
    Public WithEvents txtTotalDeductions As System.Windows.Forms.TextBox
    Public WithEvents txtTotalPayments As System.Windows.Forms.TextBox
    Public WithEvents txtPension As System.Windows.Forms.TextBox
    Public WithEvents txtBasicPay As System.Windows.Forms.TextBox
    Public WithEvents txtEmployee As System.Windows.Forms.TextBox
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdUndo As System.Windows.Forms.Button
    Public WithEvents chkUmbrellaExp As System.Windows.Forms.CheckBox
    Public WithEvents txtPayandBillRef As System.Windows.Forms.TextBox
    Public WithEvents chkCISDedn As System.Windows.Forms.CheckBox
    Public WithEvents cboCustomerCode As System.Windows.Forms.ComboBox
    Public WithEvents cboBillingRateCode As System.Windows.Forms.ComboBox
    Public WithEvents chkAdditionNI As System.Windows.Forms.CheckBox
    Public WithEvents chkAdditionTax As System.Windows.Forms.CheckBox
    Public WithEvents chkAdditionPension As System.Windows.Forms.CheckBox
    Public WithEvents chkAdditionGrossUp As System.Windows.Forms.CheckBox
    Public WithEvents cmdUndoAddition As System.Windows.Forms.Button
    Public WithEvents cmdSaveAddition As System.Windows.Forms.Button
    Public WithEvents cmdDeleteAddition As System.Windows.Forms.Button
    Public WithEvents cmdAddNewAddition As System.Windows.Forms.Button
    Public WithEvents txtAdditionRateHours As System.Windows.Forms.TextBox
    Public WithEvents cboAdditionDescription As System.Windows.Forms.ComboBox
    Public WithEvents txtAdditionRateFactor As System.Windows.Forms.TextBox
    Public WithEvents txtAdditionAmount As System.Windows.Forms.TextBox
    Public WithEvents _fraAdditionCheckBoxUnderline_0 As System.Windows.Forms.GroupBox
    Public WithEvents cmdCreateAddition As System.Windows.Forms.Button
    Public WithEvents chkAdditionHol As System.Windows.Forms.CheckBox
    Public WithEvents chkAdditionHolCredit As System.Windows.Forms.CheckBox
    Public WithEvents chkAdditionHours As System.Windows.Forms.CheckBox
    Public WithEvents lvwAddition As System.Windows.Forms.ListView
    Public WithEvents lblUmbrellaExpenses As System.Windows.Forms.Label
    Public WithEvents _lblPayandBill_2 As System.Windows.Forms.Label
    Public WithEvents _lblPayandBill_0 As System.Windows.Forms.Label
    Public WithEvents _lblPayandBill_1 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_58 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_57 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_56 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_39 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_37 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_35 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_32 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_7 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_11 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_52 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_50 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_51 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_10 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_8 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_9 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_5 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_4 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
    Public WithEvents fraAdditions As System.Windows.Forms.Panel
    Public WithEvents _tabPayAdditionDeduction_TabPage0 As System.Windows.Forms.TabPage
End Class
