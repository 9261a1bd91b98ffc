Partial Friend Class frmTaxRates
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents _lblFormLabel_119 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_120 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_121 As System.Windows.Forms.Label
    Public WithEvents lblSERComp As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_122 As System.Windows.Forms.Label
    Public WithEvents lblSERClaim As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_124 As System.Windows.Forms.Label
    Public WithEvents lblSMPLowerRate As System.Windows.Forms.Label
    Public WithEvents lblSMPPriorWksOfEmp As System.Windows.Forms.Label
    Public WithEvents fraSMP_SAP_SPP As System.Windows.Forms.GroupBox
    Public WithEvents _tabRates_TabPage7 As System.Windows.Forms.TabPage
    Public WithEvents _lblFormLabel_129 As System.Windows.Forms.Label
    Public WithEvents lblSLoanRecoveryRatePlan1 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_128 As System.Windows.Forms.Label
    Public WithEvents lblSLoanAnnualThreshPlan1 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_127 As System.Windows.Forms.Label
    Public WithEvents _tabRates_TabPage8 As System.Windows.Forms.TabPage
    Public WithEvents _tabRates_TabPage9 As System.Windows.Forms.TabPage
    Public WithEvents tabRates As System.Windows.Forms.TabControl
    Public WithEvents _lblC1_26 As System.Windows.Forms.Label
    Public WithEvents _lblC1_25 As System.Windows.Forms.Label
    Public WithEvents lblA1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblA2 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblABC1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblABC2 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblB1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblC1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblETaxCode As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblGpointer As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblJ1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblL1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblMaxrate As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblNIBandA As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblNIBandM As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblNIBandW As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblRebLimit As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblSCRate As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblSTxRate As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblTxBand As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblTxRate As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
#End Region
End Class
