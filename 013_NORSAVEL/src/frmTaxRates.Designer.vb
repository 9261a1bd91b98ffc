Partial Friend Class frmTaxRates
    Inherits System.Windows.Forms.Form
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
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents _lblTxBand_0 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
	Public WithEvents _lblTxRate_0 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_4 As System.Windows.Forms.Label
	Public WithEvents _lblTxBand_1 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
	Public WithEvents _lblTxRate_1 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_5 As System.Windows.Forms.Label
	Public WithEvents _lblTxBand_2 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
	Public WithEvents _lblTxRate_2 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_6 As System.Windows.Forms.Label
	Public WithEvents _lblTxBand_3 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
	Public WithEvents _lblTxRate_3 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_7 As System.Windows.Forms.Label
	Public WithEvents _lblTxRate_4 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_8 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_13 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_14 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_15 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_16 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_17 As System.Windows.Forms.Label
	Public WithEvents _tabRates_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents _tabRates_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents _lblNIBandW_0 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandW_1 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandW_2 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandW_3 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandW_4 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandW_5 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandW_6 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandW_7 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandM_0 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandM_1 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandM_2 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandM_3 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandM_4 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandM_5 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandM_6 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandM_7 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandA_0 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandA_1 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandA_2 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandA_3 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandA_4 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandA_5 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandA_6 As System.Windows.Forms.Label
	Public WithEvents _lblNIBandA_7 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_64 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_65 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_66 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_67 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_68 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_69 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_70 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_71 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_72 As System.Windows.Forms.Label
	Public WithEvents lblNICBand1 As System.Windows.Forms.Label
	Public WithEvents lblNICBand2 As System.Windows.Forms.Label
	Public WithEvents lblUpperAP As System.Windows.Forms.Label
  Public WithEvents _tabRates_TabPage2 As System.Windows.Forms.TabPage
  Public WithEvents _lblA2_0 As System.Windows.Forms.Label
  Public WithEvents _lblA1_0 As System.Windows.Forms.Label
  Public WithEvents _lblB1_0 As System.Windows.Forms.Label
  Public WithEvents _lblC1_0 As System.Windows.Forms.Label
  Public WithEvents _lblABC1_0 As System.Windows.Forms.Label
  Public WithEvents lblStdNIHeaderPre2003 As System.Windows.Forms.Label
  Public WithEvents _lblABC2_0 As System.Windows.Forms.Label
  Public WithEvents _lblFormLabel_76 As System.Windows.Forms.Label
  Public WithEvents _lblA1_1 As System.Windows.Forms.Label
  Public WithEvents _lblA2_1 As System.Windows.Forms.Label
  Public WithEvents _lblB1_1 As System.Windows.Forms.Label
  Public WithEvents _lblC1_1 As System.Windows.Forms.Label
#End Region
End Class
