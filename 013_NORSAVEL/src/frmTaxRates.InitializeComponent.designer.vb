Partial Class frmTaxRates
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.tabRates = New System.Windows.Forms.TabControl
        Me._tabRates_TabPage0 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me._lblFormLabel_139 = New System.Windows.Forms.Label
        Me._lblFormLabel_138 = New System.Windows.Forms.Label
        Me._lblSCRate_3 = New System.Windows.Forms.Label
        Me._lblFormLabel_12 = New System.Windows.Forms.Label
        Me._lblRebLimit_0 = New System.Windows.Forms.Label
        Me._lblGpointer_0 = New System.Windows.Forms.Label
        Me._lblFormLabel_10 = New System.Windows.Forms.Label
        Me._lblMaxrate_0 = New System.Windows.Forms.Label
        Me._lblFormLabel_11 = New System.Windows.Forms.Label
        Me._lblFormLabel_19 = New System.Windows.Forms.Label
        Me._lblFormLabel_18 = New System.Windows.Forms.Label
        Me._lblFormLabel_9 = New System.Windows.Forms.Label
        Me._lblSCRate_0 = New System.Windows.Forms.Label
        Me._lblFormLabel_31 = New System.Windows.Forms.Label
        Me._lblETaxCode_0 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me._lblFormLabel_30 = New System.Windows.Forms.Label
        Me._lblFormLabel_29 = New System.Windows.Forms.Label
        Me._lblFormLabel_28 = New System.Windows.Forms.Label
        Me._lblFormLabel_27 = New System.Windows.Forms.Label
        Me._lblFormLabel_26 = New System.Windows.Forms.Label
        Me._lblFormLabel_25 = New System.Windows.Forms.Label
        Me._lblSTxRate_4 = New System.Windows.Forms.Label
        Me._lblFormLabel_24 = New System.Windows.Forms.Label
        Me._lblSTxRate_3 = New System.Windows.Forms.Label
        Me._lblFormLabel_23 = New System.Windows.Forms.Label
        Me._lblSTxRate_2 = New System.Windows.Forms.Label
        Me._lblFormLabel_22 = New System.Windows.Forms.Label
        Me._lblSTxRate_1 = New System.Windows.Forms.Label
        Me._lblFormLabel_21 = New System.Windows.Forms.Label
        Me._lblSTxRate_0 = New System.Windows.Forms.Label
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me._lblTxBand_0 = New System.Windows.Forms.Label
        Me._lblFormLabel_0 = New System.Windows.Forms.Label
        Me._lblTxRate_0 = New System.Windows.Forms.Label
        Me._lblFormLabel_4 = New System.Windows.Forms.Label
        Me._lblTxBand_1 = New System.Windows.Forms.Label
        Me._lblFormLabel_1 = New System.Windows.Forms.Label
        Me._lblTxRate_1 = New System.Windows.Forms.Label
        Me._lblFormLabel_5 = New System.Windows.Forms.Label
        Me._lblTxBand_2 = New System.Windows.Forms.Label
        Me._lblFormLabel_2 = New System.Windows.Forms.Label
        Me._lblTxRate_2 = New System.Windows.Forms.Label
        Me._lblFormLabel_6 = New System.Windows.Forms.Label
        Me._lblTxBand_3 = New System.Windows.Forms.Label
        Me._lblFormLabel_3 = New System.Windows.Forms.Label
        Me._lblTxRate_3 = New System.Windows.Forms.Label
        Me._lblFormLabel_7 = New System.Windows.Forms.Label
        Me._lblTxRate_4 = New System.Windows.Forms.Label
        Me._lblFormLabel_8 = New System.Windows.Forms.Label
        Me._lblFormLabel_13 = New System.Windows.Forms.Label
        Me._lblFormLabel_14 = New System.Windows.Forms.Label
        Me._lblFormLabel_15 = New System.Windows.Forms.Label
        Me._lblFormLabel_16 = New System.Windows.Forms.Label
        Me._lblFormLabel_17 = New System.Windows.Forms.Label
        Me._tabRates_TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.lblSubcontractorHigherRate = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.lblTaxRebateLimit = New System.Windows.Forms.Label
        Me.lblBasicRatePointer = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.lblOverridingRegulatoryLimit = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.lblSubcontractorNetRate = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.lblEmergencyTaxCode = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lblScottishTaxBand1 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.lblScottishTaxBand2 = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.lblScottishTaxBand3 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.lblScottishTaxBand4 = New System.Windows.Forms.Label
        Me.Label104 = New System.Windows.Forms.Label
        Me.Label105 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label110 = New System.Windows.Forms.Label
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.lblScottishTaxRate5 = New System.Windows.Forms.Label
        Me.Label117 = New System.Windows.Forms.Label
        Me.lblScottishTaxRate4 = New System.Windows.Forms.Label
        Me.Label121 = New System.Windows.Forms.Label
        Me.lblScottishTaxRate3 = New System.Windows.Forms.Label
        Me.Label123 = New System.Windows.Forms.Label
        Me.lblScottishTaxRate2 = New System.Windows.Forms.Label
        Me.Label125 = New System.Windows.Forms.Label
        Me.lblScottishTaxRate1 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lblRestOfUKTaxBand1 = New System.Windows.Forms.Label
        Me.Label130 = New System.Windows.Forms.Label
        Me.lblRestOfUKTaxRate1 = New System.Windows.Forms.Label
        Me.Label132 = New System.Windows.Forms.Label
        Me.lblRestOfUKTaxBand2 = New System.Windows.Forms.Label
        Me.Label135 = New System.Windows.Forms.Label
        Me.lblRestOfUKTaxRate2 = New System.Windows.Forms.Label
        Me.Label137 = New System.Windows.Forms.Label
        Me.lblRestOfUKTaxBand3 = New System.Windows.Forms.Label
        Me.Label139 = New System.Windows.Forms.Label
        Me.lblRestOfUKTaxRate3 = New System.Windows.Forms.Label
        Me.Label141 = New System.Windows.Forms.Label
        Me.lblRestOfUKTaxBand4 = New System.Windows.Forms.Label
        Me.Label144 = New System.Windows.Forms.Label
        Me.lblRestOfUKTaxRate4 = New System.Windows.Forms.Label
        Me.Label146 = New System.Windows.Forms.Label
        Me.lblRestOfUKTaxRate5 = New System.Windows.Forms.Label
        Me.Label148 = New System.Windows.Forms.Label
        Me.Label149 = New System.Windows.Forms.Label
        Me.Label150 = New System.Windows.Forms.Label
        Me.Label151 = New System.Windows.Forms.Label
        Me.Label152 = New System.Windows.Forms.Label
        Me.Label153 = New System.Windows.Forms.Label
        Me._tabRates_TabPage2 = New System.Windows.Forms.TabPage
        Me.lblAUST = New System.Windows.Forms.Label
        Me.lblUEL = New System.Windows.Forms.Label
        Me.lblNICBand3 = New System.Windows.Forms.Label
        Me._lblNIBandW_0 = New System.Windows.Forms.Label
        Me._lblNIBandW_1 = New System.Windows.Forms.Label
        Me._lblNIBandW_2 = New System.Windows.Forms.Label
        Me._lblNIBandW_3 = New System.Windows.Forms.Label
        Me._lblNIBandW_4 = New System.Windows.Forms.Label
        Me._lblNIBandW_5 = New System.Windows.Forms.Label
        Me._lblNIBandW_6 = New System.Windows.Forms.Label
        Me._lblNIBandW_7 = New System.Windows.Forms.Label
        Me._lblNIBandM_0 = New System.Windows.Forms.Label
        Me._lblNIBandM_1 = New System.Windows.Forms.Label
        Me._lblNIBandM_2 = New System.Windows.Forms.Label
        Me._lblNIBandM_3 = New System.Windows.Forms.Label
        Me._lblNIBandM_4 = New System.Windows.Forms.Label
        Me._lblNIBandM_5 = New System.Windows.Forms.Label
        Me._lblNIBandM_6 = New System.Windows.Forms.Label
        Me._lblNIBandM_7 = New System.Windows.Forms.Label
        Me._lblNIBandA_0 = New System.Windows.Forms.Label
        Me._lblNIBandA_1 = New System.Windows.Forms.Label
        Me._lblNIBandA_2 = New System.Windows.Forms.Label
        Me._lblNIBandA_3 = New System.Windows.Forms.Label
        Me._lblNIBandA_4 = New System.Windows.Forms.Label
        Me._lblNIBandA_5 = New System.Windows.Forms.Label
        Me._lblNIBandA_6 = New System.Windows.Forms.Label
        Me._lblNIBandA_7 = New System.Windows.Forms.Label
        Me._lblFormLabel_64 = New System.Windows.Forms.Label
        Me._lblFormLabel_65 = New System.Windows.Forms.Label
        Me._lblFormLabel_66 = New System.Windows.Forms.Label
        Me._lblFormLabel_67 = New System.Windows.Forms.Label
        Me._lblFormLabel_68 = New System.Windows.Forms.Label
        Me._lblFormLabel_69 = New System.Windows.Forms.Label
        Me._lblFormLabel_70 = New System.Windows.Forms.Label
        Me._lblFormLabel_71 = New System.Windows.Forms.Label
        Me._lblFormLabel_72 = New System.Windows.Forms.Label
        Me.lblNICBand1 = New System.Windows.Forms.Label
        Me.lblNICBand2 = New System.Windows.Forms.Label
        Me._tabRates_TabPage3 = New System.Windows.Forms.TabPage
        Me.fraStdNI2016Onwards = New System.Windows.Forms.GroupBox
        Me.lblStdNITableHUEL_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableHBand6_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableHBand5_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableHBand4_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableHBand3_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableHBand2_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableHBand1_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableHLEL_2016Onwards = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.lblStdNIErUnder21LEL_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNIErUnder21Band1_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNIErUnder21Band2_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNIErUnder21Band3_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNIErUnder21Band4_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNIErUnder21Band5_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNIErUnder21Band6_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNIErUnder21UEL_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableBLEL_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableALEL_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableCLEL_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableJLEL_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableMLEL_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableZLEL_2016Onwards = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.lblStdNITableABand1_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableBBand1_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableCBand1_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableJBand1_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableMBand1_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableZBand1_2016Onwards = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.lblStdNITableABand2_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableBBand2_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableCBand2_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableJBand2_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableMBand2_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableZBand2_2016Onwards = New System.Windows.Forms.Label
        Me.Label89 = New System.Windows.Forms.Label
        Me.lblStdNITableABand3_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableBBand3_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableCBand3_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableJBand3_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableMBand3_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableZBand3_2016Onwards = New System.Windows.Forms.Label
        Me.Label99 = New System.Windows.Forms.Label
        Me.lblStdNITableABand4_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableBBand4_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableCBand4_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableJBand4_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableMBand4_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableZBand4_2016Onwards = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.lblStdNITableABand5_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableBBand5_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableCBand5_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableJBand5_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableMBand5_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableZBand5_2016Onwards = New System.Windows.Forms.Label
        Me.Label118 = New System.Windows.Forms.Label
        Me.lblStdNITableABand6_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableBBand6_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableCBand6_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableJBand6_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableMBand6_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableZBand6_2016Onwards = New System.Windows.Forms.Label
        Me.Label126 = New System.Windows.Forms.Label
        Me.lblStdNITableAUEL_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableBUEL_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableCUEL_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableJUEL_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableMUEL_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNITableZUEL_2016Onwards = New System.Windows.Forms.Label
        Me.Label134 = New System.Windows.Forms.Label
        Me.lblStdNIErOver21LEL_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNIErOver21Band1_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNIErOver21Band2_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNIErOver21Band3_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNIErOver21Band4_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNIErOver21Band5_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNIErOver21Band6_2016Onwards = New System.Windows.Forms.Label
        Me.lblStdNIErOver21UEL_2016Onwards = New System.Windows.Forms.Label
        Me.Label143 = New System.Windows.Forms.Label
        Me.fraStdNI2015Onwards = New System.Windows.Forms.GroupBox
        Me.Label116 = New System.Windows.Forms.Label
        Me.Label115 = New System.Windows.Forms.Label
        Me.Label114 = New System.Windows.Forms.Label
        Me.lblStdNIErUnder21LEL = New System.Windows.Forms.Label
        Me.lblStdNIErUnder21Band1 = New System.Windows.Forms.Label
        Me.lblStdNIErUnder21Band2 = New System.Windows.Forms.Label
        Me.lblStdNIErUnder21Band3 = New System.Windows.Forms.Label
        Me.lblStdNIErUnder21Band4 = New System.Windows.Forms.Label
        Me.lblStdNIErUnder21Band5 = New System.Windows.Forms.Label
        Me.lblStdNIErUnder21Band6 = New System.Windows.Forms.Label
        Me.lblStdNIErUnder21UEL = New System.Windows.Forms.Label
        Me.lblStdNITableBLEL = New System.Windows.Forms.Label
        Me.lblStdNITableALEL = New System.Windows.Forms.Label
        Me.lblStdNITableCLEL = New System.Windows.Forms.Label
        Me.lblStdNITableJLEL = New System.Windows.Forms.Label
        Me.lblStdNITableMLEL = New System.Windows.Forms.Label
        Me.lblStdNITableZLEL = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.lblStdNITableABand1 = New System.Windows.Forms.Label
        Me.lblStdNITableBBand1 = New System.Windows.Forms.Label
        Me.lblStdNITableCBand1 = New System.Windows.Forms.Label
        Me.lblStdNITableJBand1 = New System.Windows.Forms.Label
        Me.lblStdNITableMBand1 = New System.Windows.Forms.Label
        Me.lblStdNITableZBand1 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.lblStdNITableABand2 = New System.Windows.Forms.Label
        Me.lblStdNITableBBand2 = New System.Windows.Forms.Label
        Me.lblStdNITableCBand2 = New System.Windows.Forms.Label
        Me.lblStdNITableJBand2 = New System.Windows.Forms.Label
        Me.lblStdNITableMBand2 = New System.Windows.Forms.Label
        Me.lblStdNITableZBand2 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.lblStdNITableABand3 = New System.Windows.Forms.Label
        Me.lblStdNITableBBand3 = New System.Windows.Forms.Label
        Me.lblStdNITableCBand3 = New System.Windows.Forms.Label
        Me.lblStdNITableJBand3 = New System.Windows.Forms.Label
        Me.lblStdNITableMBand3 = New System.Windows.Forms.Label
        Me.lblStdNITableZBand3 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.lblStdNITableABand4 = New System.Windows.Forms.Label
        Me.lblStdNITableBBand4 = New System.Windows.Forms.Label
        Me.lblStdNITableCBand4 = New System.Windows.Forms.Label
        Me.lblStdNITableJBand4 = New System.Windows.Forms.Label
        Me.lblStdNITableMBand4 = New System.Windows.Forms.Label
        Me.lblStdNITableZBand4 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.lblStdNITableABand5 = New System.Windows.Forms.Label
        Me.lblStdNITableBBand5 = New System.Windows.Forms.Label
        Me.lblStdNITableCBand5 = New System.Windows.Forms.Label
        Me.lblStdNITableJBand5 = New System.Windows.Forms.Label
        Me.lblStdNITableMBand5 = New System.Windows.Forms.Label
        Me.lblStdNITableZBand5 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.lblStdNITableABand6 = New System.Windows.Forms.Label
        Me.lblStdNITableBBand6 = New System.Windows.Forms.Label
        Me.lblStdNITableCBand6 = New System.Windows.Forms.Label
        Me.lblStdNITableJBand6 = New System.Windows.Forms.Label
        Me.lblStdNITableMBand6 = New System.Windows.Forms.Label
        Me.lblStdNITableZBand6 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.lblStdNITableAUEL = New System.Windows.Forms.Label
        Me.lblStdNITableBUEL = New System.Windows.Forms.Label
        Me.lblStdNITableCUEL = New System.Windows.Forms.Label
        Me.lblStdNITableJUEL = New System.Windows.Forms.Label
        Me.lblStdNITableMUEL = New System.Windows.Forms.Label
        Me.lblStdNITableZUEL = New System.Windows.Forms.Label
        Me.Label98 = New System.Windows.Forms.Label
        Me.lblStdNIErOver21LEL = New System.Windows.Forms.Label
        Me.lblStdNIErOver21Band1 = New System.Windows.Forms.Label
        Me.lblStdNIErOver21Band2 = New System.Windows.Forms.Label
        Me.lblStdNIErOver21Band3 = New System.Windows.Forms.Label
        Me.lblStdNIErOver21Band4 = New System.Windows.Forms.Label
        Me.lblStdNIErOver21Band5 = New System.Windows.Forms.Label
        Me.lblStdNIErOver21Band6 = New System.Windows.Forms.Label
        Me.lblStdNIErOver21UEL = New System.Windows.Forms.Label
        Me._lblFormLabel_85 = New System.Windows.Forms.Label
        Me._lblA2_0 = New System.Windows.Forms.Label
        Me._lblA1_0 = New System.Windows.Forms.Label
        Me._lblB1_0 = New System.Windows.Forms.Label
        Me._lblC1_0 = New System.Windows.Forms.Label
        Me._lblABC1_0 = New System.Windows.Forms.Label
        Me._lblABC2_0 = New System.Windows.Forms.Label
        Me._lblFormLabel_76 = New System.Windows.Forms.Label
        Me._lblA1_1 = New System.Windows.Forms.Label
        Me._lblA2_1 = New System.Windows.Forms.Label
        Me._lblB1_1 = New System.Windows.Forms.Label
        Me._lblC1_1 = New System.Windows.Forms.Label
        Me._lblABC1_1 = New System.Windows.Forms.Label
        Me._lblABC2_1 = New System.Windows.Forms.Label
        Me._lblFormLabel_77 = New System.Windows.Forms.Label
        Me._lblA1_2 = New System.Windows.Forms.Label
        Me._lblA2_2 = New System.Windows.Forms.Label
        Me._lblB1_2 = New System.Windows.Forms.Label
        Me._lblC1_2 = New System.Windows.Forms.Label
        Me._lblABC1_2 = New System.Windows.Forms.Label
        Me._lblABC2_2 = New System.Windows.Forms.Label
        Me._lblFormLabel_78 = New System.Windows.Forms.Label
        Me._lblA1_3 = New System.Windows.Forms.Label
        Me._lblA2_3 = New System.Windows.Forms.Label
        Me._lblB1_3 = New System.Windows.Forms.Label
        Me._lblC1_3 = New System.Windows.Forms.Label
        Me._lblABC1_3 = New System.Windows.Forms.Label
        Me._lblABC2_3 = New System.Windows.Forms.Label
        Me._lblFormLabel_79 = New System.Windows.Forms.Label
        Me._lblA1_4 = New System.Windows.Forms.Label
        Me._lblA2_4 = New System.Windows.Forms.Label
        Me._lblB1_4 = New System.Windows.Forms.Label
        Me._lblC1_4 = New System.Windows.Forms.Label
        Me._lblABC1_4 = New System.Windows.Forms.Label
        Me._lblABC2_4 = New System.Windows.Forms.Label
        Me._lblFormLabel_80 = New System.Windows.Forms.Label
        Me._lblA1_5 = New System.Windows.Forms.Label
        Me._lblA2_5 = New System.Windows.Forms.Label
        Me._lblB1_5 = New System.Windows.Forms.Label
        Me._lblC1_5 = New System.Windows.Forms.Label
        Me._lblABC1_5 = New System.Windows.Forms.Label
        Me._lblABC2_5 = New System.Windows.Forms.Label
        Me._lblFormLabel_81 = New System.Windows.Forms.Label
        Me._lblA1_6 = New System.Windows.Forms.Label
        Me._lblA2_6 = New System.Windows.Forms.Label
        Me._lblB1_6 = New System.Windows.Forms.Label
        Me._lblC1_6 = New System.Windows.Forms.Label
        Me._lblABC1_6 = New System.Windows.Forms.Label
        Me._lblABC2_6 = New System.Windows.Forms.Label
        Me._lblFormLabel_82 = New System.Windows.Forms.Label
        Me._lblA1_7 = New System.Windows.Forms.Label
        Me._lblA2_7 = New System.Windows.Forms.Label
        Me._lblB1_7 = New System.Windows.Forms.Label
        Me._lblC1_7 = New System.Windows.Forms.Label
        Me._lblABC1_7 = New System.Windows.Forms.Label
        Me._lblABC2_7 = New System.Windows.Forms.Label
        Me._lblFormLabel_83 = New System.Windows.Forms.Label
        Me.lblStdNIMessage = New System.Windows.Forms.Label
        Me.lblStdNIHeader2003Onwards = New System.Windows.Forms.Label
        Me._lblJ1_0 = New System.Windows.Forms.Label
        Me._lblJ1_1 = New System.Windows.Forms.Label
        Me._lblJ1_2 = New System.Windows.Forms.Label
        Me._lblJ1_3 = New System.Windows.Forms.Label
        Me._lblJ1_4 = New System.Windows.Forms.Label
        Me._lblJ1_5 = New System.Windows.Forms.Label
        Me._lblJ1_6 = New System.Windows.Forms.Label
        Me._lblJ1_7 = New System.Windows.Forms.Label
        Me.lblStdNIHeaderPre2003 = New System.Windows.Forms.Label
        Me._tabRates_TabPage4 = New System.Windows.Forms.TabPage
        Me.lblCOSRSFinished = New System.Windows.Forms.Label
        Me.fraCOSRS2015Onwards = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblCOSRSErUnder21LEL = New System.Windows.Forms.Label
        Me.lblCOSRSErUnder21Band1 = New System.Windows.Forms.Label
        Me.lblCOSRSErUnder21Band2 = New System.Windows.Forms.Label
        Me.lblCOSRSErUnder21Band3 = New System.Windows.Forms.Label
        Me.lblCOSRSErUnder21Band4 = New System.Windows.Forms.Label
        Me.lblCOSRSErUnder21Band5 = New System.Windows.Forms.Label
        Me.lblCOSRSErUnder21Band6 = New System.Windows.Forms.Label
        Me.lblCOSRSErUnder21UEL = New System.Windows.Forms.Label
        Me.lblCOSRSTableELEL = New System.Windows.Forms.Label
        Me.lblCOSRSTableDLEL = New System.Windows.Forms.Label
        Me.lblCOSRSTableCLEL = New System.Windows.Forms.Label
        Me.lblCOSRSTableLLEL = New System.Windows.Forms.Label
        Me.lblCOSRSTableILEL = New System.Windows.Forms.Label
        Me.lblCOSRSTableKLEL = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.lblCOSRSTableDBand1 = New System.Windows.Forms.Label
        Me.lblCOSRSTableEBand1 = New System.Windows.Forms.Label
        Me.lblCOSRSTableCBand1 = New System.Windows.Forms.Label
        Me.lblCOSRSTableLBand1 = New System.Windows.Forms.Label
        Me.lblCOSRSTableIBand1 = New System.Windows.Forms.Label
        Me.lblCOSRSTableKBand1 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.lblCOSRSTableDBand2 = New System.Windows.Forms.Label
        Me.lblCOSRSTableEBand2 = New System.Windows.Forms.Label
        Me.lblCOSRSTableCBand2 = New System.Windows.Forms.Label
        Me.lblCOSRSTableLBand2 = New System.Windows.Forms.Label
        Me.lblCOSRSTableIBand2 = New System.Windows.Forms.Label
        Me.lblCOSRSTableKBand2 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.lblCOSRSTableDBand3 = New System.Windows.Forms.Label
        Me.lblCOSRSTableEBand3 = New System.Windows.Forms.Label
        Me.lblCOSRSTableCBand3 = New System.Windows.Forms.Label
        Me.lblCOSRSTableLBand3 = New System.Windows.Forms.Label
        Me.lblCOSRSTableIBand3 = New System.Windows.Forms.Label
        Me.lblCOSRSTableKBand3 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.lblCOSRSTableDBand4 = New System.Windows.Forms.Label
        Me.lblCOSRSTableEBand4 = New System.Windows.Forms.Label
        Me.lblCOSRSTableCBand4 = New System.Windows.Forms.Label
        Me.lblCOSRSTableLBand4 = New System.Windows.Forms.Label
        Me.lblCOSRSTableIBand4 = New System.Windows.Forms.Label
        Me.lblCOSRSTableKBand4 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.lblCOSRSTableDBand5 = New System.Windows.Forms.Label
        Me.lblCOSRSTableEBand5 = New System.Windows.Forms.Label
        Me.lblCOSRSTableCBand5 = New System.Windows.Forms.Label
        Me.lblCOSRSTableLBand5 = New System.Windows.Forms.Label
        Me.lblCOSRSTableIBand5 = New System.Windows.Forms.Label
        Me.lblCOSRSTableKBand5 = New System.Windows.Forms.Label
        Me.Label102 = New System.Windows.Forms.Label
        Me.lblCOSRSTableDBand6 = New System.Windows.Forms.Label
        Me.lblCOSRSTableEBand6 = New System.Windows.Forms.Label
        Me.lblCOSRSTableCBand6 = New System.Windows.Forms.Label
        Me.lblCOSRSTableLBand6 = New System.Windows.Forms.Label
        Me.lblCOSRSTableIBand6 = New System.Windows.Forms.Label
        Me.lblCOSRSTableKBand6 = New System.Windows.Forms.Label
        Me.Label109 = New System.Windows.Forms.Label
        Me.lblCOSRSTableDUEL = New System.Windows.Forms.Label
        Me.lblCOSRSTableEUEL = New System.Windows.Forms.Label
        Me.lblCOSRSTableCUEL = New System.Windows.Forms.Label
        Me.lblCOSRSTableLUEL = New System.Windows.Forms.Label
        Me.lblCOSRSTableIUEL = New System.Windows.Forms.Label
        Me.lblCOSRSTableKUEL = New System.Windows.Forms.Label
        Me.Label119 = New System.Windows.Forms.Label
        Me.lblCOSRSErOver21LEL = New System.Windows.Forms.Label
        Me.lblCOSRSErOver21Band1 = New System.Windows.Forms.Label
        Me.lblCOSRSErOver21Band2 = New System.Windows.Forms.Label
        Me.lblCOSRSErOver21Band3 = New System.Windows.Forms.Label
        Me.lblCOSRSErOver21Band4 = New System.Windows.Forms.Label
        Me.lblCOSRSErOver21Band5 = New System.Windows.Forms.Label
        Me.lblCOSRSErOver21Band6 = New System.Windows.Forms.Label
        Me.lblCOSRSErOver21UEL = New System.Windows.Forms.Label
        Me.Label128 = New System.Windows.Forms.Label
        Me.lblCOSRSHeader2003Onwards = New System.Windows.Forms.Label
        Me.lblCOSRSHeaderPre2003 = New System.Windows.Forms.Label
        Me.lblCOSRSMessage = New System.Windows.Forms.Label
        Me._lblFormLabel_88 = New System.Windows.Forms.Label
        Me._lblABC2_8 = New System.Windows.Forms.Label
        Me._lblABC1_8 = New System.Windows.Forms.Label
        Me._lblC1_8 = New System.Windows.Forms.Label
        Me._lblB1_8 = New System.Windows.Forms.Label
        Me._lblA2_8 = New System.Windows.Forms.Label
        Me._lblA1_8 = New System.Windows.Forms.Label
        Me._lblFormLabel_89 = New System.Windows.Forms.Label
        Me._lblABC2_9 = New System.Windows.Forms.Label
        Me._lblABC1_9 = New System.Windows.Forms.Label
        Me._lblC1_9 = New System.Windows.Forms.Label
        Me._lblB1_9 = New System.Windows.Forms.Label
        Me._lblA2_9 = New System.Windows.Forms.Label
        Me._lblA1_9 = New System.Windows.Forms.Label
        Me._lblFormLabel_90 = New System.Windows.Forms.Label
        Me._lblABC2_10 = New System.Windows.Forms.Label
        Me._lblABC1_10 = New System.Windows.Forms.Label
        Me._lblC1_10 = New System.Windows.Forms.Label
        Me._lblB1_10 = New System.Windows.Forms.Label
        Me._lblA2_10 = New System.Windows.Forms.Label
        Me._lblA1_10 = New System.Windows.Forms.Label
        Me._lblFormLabel_91 = New System.Windows.Forms.Label
        Me._lblABC2_11 = New System.Windows.Forms.Label
        Me._lblABC1_11 = New System.Windows.Forms.Label
        Me._lblC1_11 = New System.Windows.Forms.Label
        Me._lblB1_11 = New System.Windows.Forms.Label
        Me._lblA2_11 = New System.Windows.Forms.Label
        Me._lblA1_11 = New System.Windows.Forms.Label
        Me._lblFormLabel_92 = New System.Windows.Forms.Label
        Me._lblABC2_12 = New System.Windows.Forms.Label
        Me._lblABC1_12 = New System.Windows.Forms.Label
        Me._lblC1_12 = New System.Windows.Forms.Label
        Me._lblB1_12 = New System.Windows.Forms.Label
        Me._lblA2_12 = New System.Windows.Forms.Label
        Me._lblA1_12 = New System.Windows.Forms.Label
        Me._lblFormLabel_93 = New System.Windows.Forms.Label
        Me._lblABC2_13 = New System.Windows.Forms.Label
        Me._lblABC1_13 = New System.Windows.Forms.Label
        Me._lblC1_13 = New System.Windows.Forms.Label
        Me._lblB1_13 = New System.Windows.Forms.Label
        Me._lblA2_13 = New System.Windows.Forms.Label
        Me._lblA1_13 = New System.Windows.Forms.Label
        Me._lblFormLabel_94 = New System.Windows.Forms.Label
        Me._lblABC2_14 = New System.Windows.Forms.Label
        Me._lblABC1_14 = New System.Windows.Forms.Label
        Me._lblC1_14 = New System.Windows.Forms.Label
        Me._lblB1_14 = New System.Windows.Forms.Label
        Me._lblA2_14 = New System.Windows.Forms.Label
        Me._lblA1_14 = New System.Windows.Forms.Label
        Me._lblFormLabel_95 = New System.Windows.Forms.Label
        Me._lblABC2_15 = New System.Windows.Forms.Label
        Me._lblABC1_15 = New System.Windows.Forms.Label
        Me._lblC1_15 = New System.Windows.Forms.Label
        Me._lblB1_15 = New System.Windows.Forms.Label
        Me._lblA2_15 = New System.Windows.Forms.Label
        Me._lblA1_15 = New System.Windows.Forms.Label
        Me._lblFormLabel_96 = New System.Windows.Forms.Label
        Me._lblL1_0 = New System.Windows.Forms.Label
        Me._lblL1_1 = New System.Windows.Forms.Label
        Me._lblL1_2 = New System.Windows.Forms.Label
        Me._lblL1_3 = New System.Windows.Forms.Label
        Me._lblL1_4 = New System.Windows.Forms.Label
        Me._lblL1_5 = New System.Windows.Forms.Label
        Me._lblL1_6 = New System.Windows.Forms.Label
        Me._lblL1_7 = New System.Windows.Forms.Label
        Me._tabRates_TabPage5 = New System.Windows.Forms.TabPage
        Me.lblCOMPMsg = New System.Windows.Forms.Label
        Me._lblFormLabel_97 = New System.Windows.Forms.Label
        Me.lblCOMPSMessage = New System.Windows.Forms.Label
        Me._lblFormLabel_99 = New System.Windows.Forms.Label
        Me._lblABC2_16 = New System.Windows.Forms.Label
        Me._lblABC1_16 = New System.Windows.Forms.Label
        Me._lblC1_16 = New System.Windows.Forms.Label
        Me._lblB1_16 = New System.Windows.Forms.Label
        Me._lblA2_16 = New System.Windows.Forms.Label
        Me._lblA1_16 = New System.Windows.Forms.Label
        Me._lblFormLabel_100 = New System.Windows.Forms.Label
        Me._lblABC2_17 = New System.Windows.Forms.Label
        Me._lblABC1_17 = New System.Windows.Forms.Label
        Me._lblC1_17 = New System.Windows.Forms.Label
        Me._lblB1_17 = New System.Windows.Forms.Label
        Me._lblA2_17 = New System.Windows.Forms.Label
        Me._lblA1_17 = New System.Windows.Forms.Label
        Me._lblFormLabel_101 = New System.Windows.Forms.Label
        Me._lblABC2_18 = New System.Windows.Forms.Label
        Me._lblABC1_18 = New System.Windows.Forms.Label
        Me._lblC1_18 = New System.Windows.Forms.Label
        Me._lblB1_18 = New System.Windows.Forms.Label
        Me._lblA2_18 = New System.Windows.Forms.Label
        Me._lblA1_18 = New System.Windows.Forms.Label
        Me._lblFormLabel_102 = New System.Windows.Forms.Label
        Me._lblABC2_19 = New System.Windows.Forms.Label
        Me._lblABC1_19 = New System.Windows.Forms.Label
        Me._lblC1_19 = New System.Windows.Forms.Label
        Me._lblB1_19 = New System.Windows.Forms.Label
        Me._lblA2_19 = New System.Windows.Forms.Label
        Me._lblA1_19 = New System.Windows.Forms.Label
        Me._lblFormLabel_103 = New System.Windows.Forms.Label
        Me._lblABC2_20 = New System.Windows.Forms.Label
        Me._lblABC1_20 = New System.Windows.Forms.Label
        Me._lblC1_20 = New System.Windows.Forms.Label
        Me._lblB1_20 = New System.Windows.Forms.Label
        Me._lblA2_20 = New System.Windows.Forms.Label
        Me._lblA1_20 = New System.Windows.Forms.Label
        Me._lblFormLabel_104 = New System.Windows.Forms.Label
        Me._lblABC2_21 = New System.Windows.Forms.Label
        Me._lblABC1_21 = New System.Windows.Forms.Label
        Me._lblC1_21 = New System.Windows.Forms.Label
        Me._lblB1_21 = New System.Windows.Forms.Label
        Me._lblA2_21 = New System.Windows.Forms.Label
        Me._lblA1_21 = New System.Windows.Forms.Label
        Me._lblFormLabel_105 = New System.Windows.Forms.Label
        Me._lblABC2_22 = New System.Windows.Forms.Label
        Me._lblABC1_22 = New System.Windows.Forms.Label
        Me._lblC1_22 = New System.Windows.Forms.Label
        Me._lblB1_22 = New System.Windows.Forms.Label
        Me._lblA2_22 = New System.Windows.Forms.Label
        Me._lblA1_22 = New System.Windows.Forms.Label
        Me._lblFormLabel_106 = New System.Windows.Forms.Label
        Me._lblABC2_23 = New System.Windows.Forms.Label
        Me._lblABC1_23 = New System.Windows.Forms.Label
        Me._lblC1_23 = New System.Windows.Forms.Label
        Me._lblB1_23 = New System.Windows.Forms.Label
        Me._lblA2_23 = New System.Windows.Forms.Label
        Me._lblA1_23 = New System.Windows.Forms.Label
        Me._lblFormLabel_107 = New System.Windows.Forms.Label
        Me._tabRates_TabPage6 = New System.Windows.Forms.TabPage
        Me.lblSSPReclaimPercent = New System.Windows.Forms.Label
        Me.lblSSPReclaim = New System.Windows.Forms.Label
        Me.lblSSPReclaimPrompt = New System.Windows.Forms.Label
        Me.lblSSPRBursePercent = New System.Windows.Forms.Label
        Me.lblSSPRBurse = New System.Windows.Forms.Label
        Me.lblReimbursement = New System.Windows.Forms.Label
        Me.lblSSPRate = New System.Windows.Forms.Label
        Me._lblFormLabel_112 = New System.Windows.Forms.Label
        Me.lblSSPThreshold = New System.Windows.Forms.Label
        Me._lblFormLabel_113 = New System.Windows.Forms.Label
        Me.lblPIWLinkDays = New System.Windows.Forms.Label
        Me._lblFormLabel_75 = New System.Windows.Forms.Label
        Me.lblWaitingDays = New System.Windows.Forms.Label
        Me._lblFormLabel_84 = New System.Windows.Forms.Label
        Me.lblMaxWeeksSSP = New System.Windows.Forms.Label
        Me._lblFormLabel_86 = New System.Windows.Forms.Label
        Me._tabRates_TabPage7 = New System.Windows.Forms.TabPage
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.lblSAPMaxHigher = New System.Windows.Forms.Label
        Me.lblShPPSplitDays = New System.Windows.Forms.Label
        Me.lblSMPCol5 = New System.Windows.Forms.Label
        Me.lblShPPHigher = New System.Windows.Forms.Label
        Me.lblShPPLower = New System.Windows.Forms.Label
        Me.lblShPPStd = New System.Windows.Forms.Label
        Me.lblShPPPrior = New System.Windows.Forms.Label
        Me.lblShPPMaxWksatStdRateAfterDate = New System.Windows.Forms.Label
        Me.lblKITDays = New System.Windows.Forms.Label
        Me.lblSMPKITDays = New System.Windows.Forms.Label
        Me.lblSPPKITDays = New System.Windows.Forms.Label
        Me.lblSPPAKITDays = New System.Windows.Forms.Label
        Me.lblSAPKITDays = New System.Windows.Forms.Label
        Me._lblFormLabel_114 = New System.Windows.Forms.Label
        Me._lblFormLabel_115 = New System.Windows.Forms.Label
        Me._lblFormLabel_116 = New System.Windows.Forms.Label
        Me.lblNoSERComp = New System.Windows.Forms.Label
        Me._lblFormLabel_117 = New System.Windows.Forms.Label
        Me.lblNoSERClaim = New System.Windows.Forms.Label
        Me._lblFormLabel_118 = New System.Windows.Forms.Label
        Me._lblFormLabel_119 = New System.Windows.Forms.Label
        Me._lblFormLabel_120 = New System.Windows.Forms.Label
        Me._lblFormLabel_121 = New System.Windows.Forms.Label
        Me.lblSERComp = New System.Windows.Forms.Label
        Me._lblFormLabel_122 = New System.Windows.Forms.Label
        Me._lblFormLabel_123 = New System.Windows.Forms.Label
        Me.lblSERClaim = New System.Windows.Forms.Label
        Me._lblFormLabel_124 = New System.Windows.Forms.Label
        Me.lblSMPLower = New System.Windows.Forms.Label
        Me.lblSMPHigher = New System.Windows.Forms.Label
        Me.lblSMPCol1 = New System.Windows.Forms.Label
        Me.lblSMPCol4 = New System.Windows.Forms.Label
        Me.lblSMPCol2 = New System.Windows.Forms.Label
        Me.lblSMPCol3 = New System.Windows.Forms.Label
        Me._lblFormLabel_132 = New System.Windows.Forms.Label
        Me._lblFormLabel_133 = New System.Windows.Forms.Label
        Me._lblFormLabel_134 = New System.Windows.Forms.Label
        Me.lblSPPAHigher = New System.Windows.Forms.Label
        Me.lblSPPHigher = New System.Windows.Forms.Label
        Me.lblSAPHigher = New System.Windows.Forms.Label
        Me.lblSPPLower = New System.Windows.Forms.Label
        Me.lblSPPALower = New System.Windows.Forms.Label
        Me.lblSAPLower = New System.Windows.Forms.Label
        Me.lblSMPStd = New System.Windows.Forms.Label
        Me.lblSPPStd = New System.Windows.Forms.Label
        Me.lblSPPAStd = New System.Windows.Forms.Label
        Me.lblSAPStd = New System.Windows.Forms.Label
        Me.lblSMPMaxHigher = New System.Windows.Forms.Label
        Me.lblSMPPrior = New System.Windows.Forms.Label
        Me.lblSPPAPrior = New System.Windows.Forms.Label
        Me.lblSPPPrior = New System.Windows.Forms.Label
        Me.lblSAPPrior = New System.Windows.Forms.Label
        Me._lblFormLabel_135 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblAfterDate = New System.Windows.Forms.Label
        Me.lblSMPMaxWksatStdRateAfterDate = New System.Windows.Forms.Label
        Me.lblMaxWksatSTDRate2 = New System.Windows.Forms.Label
        Me.lblSAPMaxWksatStdRateAfterDate = New System.Windows.Forms.Label
        Me._tabRates_TabPage8 = New System.Windows.Forms.TabPage
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblSLoanAnnualThreshPlan2 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.lblSLoanRecoveryRatePlan2 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me._lblFormLabel_127 = New System.Windows.Forms.Label
        Me.lblSLoanAnnualThreshPlan1 = New System.Windows.Forms.Label
        Me._lblFormLabel_128 = New System.Windows.Forms.Label
        Me.lblSLoanRecoveryRatePlan1 = New System.Windows.Forms.Label
        Me._lblFormLabel_129 = New System.Windows.Forms.Label
        Me._tabRates_TabPage9 = New System.Windows.Forms.TabPage
        Me.fraNMWApril = New System.Windows.Forms.GroupBox
        Me.lblNMWAge25andOlder = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.lblNMWAgeApprentice = New System.Windows.Forms.Label
        Me.lblNMWAgeUnder18 = New System.Windows.Forms.Label
        Me.lblNMWAge18to20 = New System.Windows.Forms.Label
        Me.lblNMWAge21to24 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.fraNMWSeptember = New System.Windows.Forms.GroupBox
        Me.lblNLW30Sept = New System.Windows.Forms.Label
        Me.lbl25Plus30Sep = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblNMWApprenticePreOct = New System.Windows.Forms.Label
        Me._lblNMW30Sept_2 = New System.Windows.Forms.Label
        Me._lblNMW30Sept_1 = New System.Windows.Forms.Label
        Me._lblNMW30Sept_0 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblNMW2Upto30Sep = New System.Windows.Forms.Label
        Me.lblNMW1Upto30Sep = New System.Windows.Forms.Label
        Me.fraNMWOctober = New System.Windows.Forms.GroupBox
        Me.lblNLW1Oct = New System.Windows.Forms.Label
        Me.lbl25Plus1Oct = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblNMWApprenticePostOct = New System.Windows.Forms.Label
        Me._lblNMW1Oct_2 = New System.Windows.Forms.Label
        Me._lblNMW1Oct_1 = New System.Windows.Forms.Label
        Me._lblNMW1Oct_0 = New System.Windows.Forms.Label
        Me.lblNMW3 = New System.Windows.Forms.Label
        Me.lblNMW2 = New System.Windows.Forms.Label
        Me.lblNMW1 = New System.Windows.Forms.Label
        Me.Frame7 = New System.Windows.Forms.Panel
        Me.tabWorkplacePensions = New System.Windows.Forms.TabPage
        Me.grpWorkPensions = New System.Windows.Forms.GroupBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.lblWPenAutoEnroleTrigBiannual = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.lblWPenAutoEnroleTrigQuarterly = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.lblWPenAutoEnroleTrig4Weekly = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.lblWPenAutoEnroleTrig2Weekly = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.lblWPenAutoEnroleTrigMonthly = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.lblWPenAutoEnroleTrigWeekly = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.lblWPenAutoEnroleTrigAnnual = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblWPenQEUETBiannual = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblWPenQEUETQuarterly = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.lblWPenQEUET4Weekly = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblWPenQEUET2Weekly = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.lblWPenQEUETMonthly = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.lblWPenQEUETWeekly = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.lblWPenQEUETAnnual = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.lblWPenQELETBiannual = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblWPenQELETQuarterly = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.lblWPenQELET4Weekly = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.lblWPenQELET2Weekly = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.lblWPenQELETMonthly = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.lblWPenQELETWeekly = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.lblWPenQELETAnnual = New System.Windows.Forms.Label
        Me._lblC1_26 = New System.Windows.Forms.Label
        Me._lblC1_25 = New System.Windows.Forms.Label
        Me.lblA1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblA2 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblABC1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblABC2 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblB1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblC1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblETaxCode = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblGpointer = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblJ1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblL1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblMaxrate = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblNIBandA = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblNIBandM = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblNIBandW = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblNMW1Oct = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblNMW30Sept = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblRebLimit = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblSCRate = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblSTxRate = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblTxBand = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblTxRate = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.tabRates.SuspendLayout()
        Me._tabRates_TabPage0.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me._tabRates_TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me._tabRates_TabPage2.SuspendLayout()
        Me._tabRates_TabPage3.SuspendLayout()
        Me.fraStdNI2016Onwards.SuspendLayout()
        Me.fraStdNI2015Onwards.SuspendLayout()
        Me._tabRates_TabPage4.SuspendLayout()
        Me.fraCOSRS2015Onwards.SuspendLayout()
        Me._tabRates_TabPage5.SuspendLayout()
        Me._tabRates_TabPage6.SuspendLayout()
        Me._tabRates_TabPage7.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me._tabRates_TabPage8.SuspendLayout()
        Me._tabRates_TabPage9.SuspendLayout()
        Me.fraNMWApril.SuspendLayout()
        Me.fraNMWSeptember.SuspendLayout()
        Me.fraNMWOctober.SuspendLayout()
        Me.tabWorkplacePensions.SuspendLayout()
        Me.grpWorkPensions.SuspendLayout()
        CType(Me.lblA1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblA2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblABC1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblABC2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblC1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblETaxCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblGpointer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblJ1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMaxrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNIBandA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNIBandM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNIBandW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNMW1Oct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNMW30Sept, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblRebLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSCRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSTxRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTxBand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTxRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(264, 462)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(89, 33)
        Me.cmdPrint.TabIndex = 256
        Me.cmdPrint.Text = "&Print Preview"
        Me.cmdPrint.UseVisualStyleBackColor = False
        Me.cmdPrint.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(360, 462)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(89, 33)
        Me.cmdClose.TabIndex = 36
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'tabRates
        '
        Me.tabRates.Controls.Add(Me._tabRates_TabPage0)
        Me.tabRates.Controls.Add(Me._tabRates_TabPage1)
        Me.tabRates.Controls.Add(Me._tabRates_TabPage2)
        Me.tabRates.Controls.Add(Me._tabRates_TabPage3)
        Me.tabRates.Controls.Add(Me._tabRates_TabPage4)
        Me.tabRates.Controls.Add(Me._tabRates_TabPage5)
        Me.tabRates.Controls.Add(Me._tabRates_TabPage6)
        Me.tabRates.Controls.Add(Me._tabRates_TabPage7)
        Me.tabRates.Controls.Add(Me._tabRates_TabPage8)
        Me.tabRates.Controls.Add(Me._tabRates_TabPage9)
        Me.tabRates.Controls.Add(Me.tabWorkplacePensions)
        Me.tabRates.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabRates.ItemSize = New System.Drawing.Size(42, 18)
        Me.tabRates.Location = New System.Drawing.Point(12, 12)
        Me.tabRates.Multiline = True
        Me.tabRates.Name = "tabRates"
        Me.tabRates.SelectedIndex = 10
        Me.tabRates.ShowToolTips = True
        Me.tabRates.Size = New System.Drawing.Size(614, 439)
        Me.tabRates.TabIndex = 0
        '
        '_tabRates_TabPage0
        '
        Me._tabRates_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me._tabRates_TabPage0.Controls.Add(Me.GroupBox2)
        Me._tabRates_TabPage0.Controls.Add(Me.GroupBox1)
        Me._tabRates_TabPage0.Controls.Add(Me.Frame4)
        Me._tabRates_TabPage0.Location = New System.Drawing.Point(4, 40)
        Me._tabRates_TabPage0.Name = "_tabRates_TabPage0"
        Me._tabRates_TabPage0.Size = New System.Drawing.Size(606, 395)
        Me._tabRates_TabPage0.TabIndex = 0
        Me._tabRates_TabPage0.Text = "Tax Rates - Pre 18th June"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me._lblFormLabel_139)
        Me.GroupBox2.Controls.Add(Me._lblFormLabel_138)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
        InitializeComponentPart9()
        InitializeComponentPart10()
        InitializeComponentPart11()
        InitializeComponentPart12()
        InitializeComponentPart13()
        InitializeComponentPart14()
        InitializeComponentPart15()
        InitializeComponentPart16()
    End Sub

End Class
