Partial Class frmAutomatedReports
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboPayFrequency = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboPayPeriod = New System.Windows.Forms.ComboBox
        Me.tabAutomatedReports = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.chkAEOSummary = New System.Windows.Forms.CheckBox
        Me.chkAutopayList = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkAbsenceByPayPeriodYTD = New System.Windows.Forms.CheckBox
        Me.chkPensionDetailsYTD = New System.Windows.Forms.CheckBox
        Me.chkPensionSummaryYTD = New System.Windows.Forms.CheckBox
        Me.chkCompanyDivDepLocTotalsYTD = New System.Windows.Forms.CheckBox
        Me.chkPayrollSummaryYTD = New System.Windows.Forms.CheckBox
        Me.chkAddDedAnalysisYTD = New System.Windows.Forms.CheckBox
        Me.chkBACSList = New System.Windows.Forms.CheckBox
        Me.chkChequeList = New System.Windows.Forms.CheckBox
        Me.chkEmployeeList = New System.Windows.Forms.CheckBox
        Me.chkCashReceiptList = New System.Windows.Forms.CheckBox
        Me.chkCoinAnalysis = New System.Windows.Forms.CheckBox
        Me.chkAbsenceByPayPeriod = New System.Windows.Forms.CheckBox
        Me.chkPaymentSummary = New System.Windows.Forms.CheckBox
        Me.chkPensionDetails = New System.Windows.Forms.CheckBox
        Me.chkPensionSummary = New System.Windows.Forms.CheckBox
        Me.chkCompanyDivDepLocTotals = New System.Windows.Forms.CheckBox
        Me.chkPayrollSummary = New System.Windows.Forms.CheckBox
        Me.chkAddDedAnalysis = New System.Windows.Forms.CheckBox
        Me.chkIRRemittance = New System.Windows.Forms.CheckBox
        Me.chkStudentLoanYeartoDate = New System.Windows.Forms.CheckBox
        Me.chkNIYeartoDate = New System.Windows.Forms.CheckBox
        Me.chkTaxYearToDate = New System.Windows.Forms.CheckBox
        Me.chkStatutoryYearToDate = New System.Windows.Forms.CheckBox
        Me.chkEmployeeAbsenceByType = New System.Windows.Forms.CheckBox
        Me.ChkEmployeeAbsenceByDate = New System.Windows.Forms.CheckBox
        Me.chkEmployeeP11sCombo = New System.Windows.Forms.CheckBox
        Me.chkEmployeeP11sTax = New System.Windows.Forms.CheckBox
        Me.chkEmployeeP11sNIC = New System.Windows.Forms.CheckBox
        Me.chkEmployeeDecrementingBalances = New System.Windows.Forms.CheckBox
        Me.chkDetailedAEOs = New System.Windows.Forms.CheckBox
        Me.chkCalculationAudit = New System.Windows.Forms.CheckBox
        Me.chkPayslip = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.chkEmployeeDetailList = New System.Windows.Forms.CheckBox
        Me.chkEmployeeAddressList = New System.Windows.Forms.CheckBox
        Me.chkPayslipsSummary = New System.Windows.Forms.CheckBox
        Me.chkReconciliationReport = New System.Windows.Forms.CheckBox
        Me.chkPensionYTDSummary = New System.Windows.Forms.CheckBox
        Me.chkEmployeeCostReport = New System.Windows.Forms.CheckBox
        Me.chkDepartmentalCostingTotals = New System.Windows.Forms.CheckBox
        Me.chkDepartmentalCosting = New System.Windows.Forms.CheckBox
        Me.chkBACSAuthorisation = New System.Windows.Forms.CheckBox
        Me.chkDetailedHolidayCredits = New System.Windows.Forms.CheckBox
        Me.chkHolidayCredits = New System.Windows.Forms.CheckBox
        Me.chkAverageHours = New System.Windows.Forms.CheckBox
        Me.chkPrintPreview = New System.Windows.Forms.CheckBox
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdUndo = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.CheckBox28 = New System.Windows.Forms.CheckBox
        Me.CheckBox29 = New System.Windows.Forms.CheckBox
        Me.CheckBox30 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CheckBox31 = New System.Windows.Forms.CheckBox
        Me.CheckBox32 = New System.Windows.Forms.CheckBox
        Me.CheckBox34 = New System.Windows.Forms.CheckBox
        Me.CheckBox41 = New System.Windows.Forms.CheckBox
        Me.CheckBox42 = New System.Windows.Forms.CheckBox
        Me.CheckBox43 = New System.Windows.Forms.CheckBox
        Me.CheckBox44 = New System.Windows.Forms.CheckBox
        Me.CheckBox45 = New System.Windows.Forms.CheckBox
        Me.CheckBox46 = New System.Windows.Forms.CheckBox
        Me.CheckBox47 = New System.Windows.Forms.CheckBox
        Me.CheckBox48 = New System.Windows.Forms.CheckBox
        Me.CheckBox49 = New System.Windows.Forms.CheckBox
        Me.CheckBox50 = New System.Windows.Forms.CheckBox
        Me.CheckBox51 = New System.Windows.Forms.CheckBox
        Me.CheckBox52 = New System.Windows.Forms.CheckBox
        Me.CheckBox53 = New System.Windows.Forms.CheckBox
        Me.CheckBox54 = New System.Windows.Forms.CheckBox
        Me.CheckBox55 = New System.Windows.Forms.CheckBox
        Me.CheckBox56 = New System.Windows.Forms.CheckBox
        Me.CheckBox57 = New System.Windows.Forms.CheckBox
        Me.CheckBox58 = New System.Windows.Forms.CheckBox
        Me.CheckBox59 = New System.Windows.Forms.CheckBox
        Me.CheckBox60 = New System.Windows.Forms.CheckBox
        Me.CheckBox61 = New System.Windows.Forms.CheckBox
        Me.CheckBox62 = New System.Windows.Forms.CheckBox
        Me.CheckBox63 = New System.Windows.Forms.CheckBox
        Me.CheckBox64 = New System.Windows.Forms.CheckBox
        Me.CheckBox65 = New System.Windows.Forms.CheckBox
        Me.CheckBox66 = New System.Windows.Forms.CheckBox
        Me.CheckBox67 = New System.Windows.Forms.CheckBox
        Me.CheckBox68 = New System.Windows.Forms.CheckBox
        Me.CheckBox69 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.CheckBox70 = New System.Windows.Forms.CheckBox
        Me.CheckBox71 = New System.Windows.Forms.CheckBox
        Me.CheckBox72 = New System.Windows.Forms.CheckBox
        Me.CheckBox73 = New System.Windows.Forms.CheckBox
        Me.CheckBox74 = New System.Windows.Forms.CheckBox
        Me.CheckBox75 = New System.Windows.Forms.CheckBox
        Me.CheckBox76 = New System.Windows.Forms.CheckBox
        Me.CheckBox77 = New System.Windows.Forms.CheckBox
        Me.CheckBox78 = New System.Windows.Forms.CheckBox
        Me.CheckBox79 = New System.Windows.Forms.CheckBox
        Me.CheckBox80 = New System.Windows.Forms.CheckBox
        Me.CheckBox81 = New System.Windows.Forms.CheckBox
        Me.CheckBox82 = New System.Windows.Forms.CheckBox
        Me.CheckBox83 = New System.Windows.Forms.CheckBox
        Me.CheckBox84 = New System.Windows.Forms.CheckBox
        Me.CheckBox85 = New System.Windows.Forms.CheckBox
        Me.CheckBox86 = New System.Windows.Forms.CheckBox
        Me.CheckBox87 = New System.Windows.Forms.CheckBox
        Me.CheckBox88 = New System.Windows.Forms.CheckBox
        Me.CheckBox89 = New System.Windows.Forms.CheckBox
        Me.CheckBox90 = New System.Windows.Forms.CheckBox
        Me.CheckBox91 = New System.Windows.Forms.CheckBox
        Me.CheckBox92 = New System.Windows.Forms.CheckBox
        Me.CheckBox93 = New System.Windows.Forms.CheckBox
        Me.CheckBox94 = New System.Windows.Forms.CheckBox
        Me.CheckBox95 = New System.Windows.Forms.CheckBox
        Me.CheckBox96 = New System.Windows.Forms.CheckBox
        Me.CheckBox97 = New System.Windows.Forms.CheckBox
        Me.CheckBox98 = New System.Windows.Forms.CheckBox
        Me.CheckBox99 = New System.Windows.Forms.CheckBox
        Me.CheckBox100 = New System.Windows.Forms.CheckBox
        Me.cmdExport = New System.Windows.Forms.Button
        Me.tabAutomatedReports.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(30, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Pay Frequency"
        '
        'cboPayFrequency
        '
        Me.cboPayFrequency.FormattingEnabled = true
        Me.cboPayFrequency.Location = New System.Drawing.Point(109, 21)
        Me.cboPayFrequency.Name = "cboPayFrequency"
        Me.cboPayFrequency.Size = New System.Drawing.Size(161, 21)
        Me.cboPayFrequency.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(341, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Pay Period"
        '
        'cboPayPeriod
        '
        Me.cboPayPeriod.FormattingEnabled = true
        Me.cboPayPeriod.Location = New System.Drawing.Point(405, 18)
        Me.cboPayPeriod.Name = "cboPayPeriod"
        Me.cboPayPeriod.Size = New System.Drawing.Size(181, 21)
        Me.cboPayPeriod.TabIndex = 3
        '
        'tabAutomatedReports
        '
        Me.tabAutomatedReports.Controls.Add(Me.TabPage1)
        Me.tabAutomatedReports.Controls.Add(Me.TabPage2)
        Me.tabAutomatedReports.Location = New System.Drawing.Point(20, 60)
        Me.tabAutomatedReports.Name = "tabAutomatedReports"
        Me.tabAutomatedReports.SelectedIndex = 0
        Me.tabAutomatedReports.Size = New System.Drawing.Size(703, 526)
        Me.tabAutomatedReports.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chkAEOSummary)
        Me.TabPage1.Controls.Add(Me.chkAutopayList)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.chkAbsenceByPayPeriodYTD)
        Me.TabPage1.Controls.Add(Me.chkPensionDetailsYTD)
        Me.TabPage1.Controls.Add(Me.chkPensionSummaryYTD)
        Me.TabPage1.Controls.Add(Me.chkCompanyDivDepLocTotalsYTD)
        Me.TabPage1.Controls.Add(Me.chkPayrollSummaryYTD)
        Me.TabPage1.Controls.Add(Me.chkAddDedAnalysisYTD)
        Me.TabPage1.Controls.Add(Me.chkBACSList)
        Me.TabPage1.Controls.Add(Me.chkChequeList)
        Me.TabPage1.Controls.Add(Me.chkEmployeeList)
        Me.TabPage1.Controls.Add(Me.chkCashReceiptList)
        Me.TabPage1.Controls.Add(Me.chkCoinAnalysis)
        Me.TabPage1.Controls.Add(Me.chkAbsenceByPayPeriod)
        Me.TabPage1.Controls.Add(Me.chkPaymentSummary)
        Me.TabPage1.Controls.Add(Me.chkPensionDetails)
        Me.TabPage1.Controls.Add(Me.chkPensionSummary)
        Me.TabPage1.Controls.Add(Me.chkCompanyDivDepLocTotals)
        Me.TabPage1.Controls.Add(Me.chkPayrollSummary)
        Me.TabPage1.Controls.Add(Me.chkAddDedAnalysis)
        Me.TabPage1.Controls.Add(Me.chkIRRemittance)
        Me.TabPage1.Controls.Add(Me.chkStudentLoanYeartoDate)
        Me.TabPage1.Controls.Add(Me.chkNIYeartoDate)
        Me.TabPage1.Controls.Add(Me.chkTaxYearToDate)
        Me.TabPage1.Controls.Add(Me.chkStatutoryYearToDate)
        Me.TabPage1.Controls.Add(Me.chkEmployeeAbsenceByType)
        Me.TabPage1.Controls.Add(Me.ChkEmployeeAbsenceByDate)
        Me.TabPage1.Controls.Add(Me.chkEmployeeP11sCombo)
        Me.TabPage1.Controls.Add(Me.chkEmployeeP11sTax)
        Me.TabPage1.Controls.Add(Me.chkEmployeeP11sNIC)
        Me.TabPage1.Controls.Add(Me.chkEmployeeDecrementingBalances)
        Me.TabPage1.Controls.Add(Me.chkDetailedAEOs)
        Me.TabPage1.Controls.Add(Me.chkCalculationAudit)
        Me.TabPage1.Controls.Add(Me.chkPayslip)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(695, 500)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Standard Reports"
        Me.TabPage1.UseVisualStyleBackColor = true
        '
        'chkAEOSummary
        '
        Me.chkAEOSummary.AutoSize = true
        Me.chkAEOSummary.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkAEOSummary.Location = New System.Drawing.Point(381, 468)
        Me.chkAEOSummary.Name = "chkAEOSummary"
        Me.chkAEOSummary.Size = New System.Drawing.Size(94, 17)
        Me.chkAEOSummary.TabIndex = 36
        Me.chkAEOSummary.Text = "AEO Summary"
        Me.chkAEOSummary.UseVisualStyleBackColor = true
        '
        'chkAutopayList
        '
        Me.chkAutopayList.AutoSize = true
        Me.chkAutopayList.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkAutopayList.Location = New System.Drawing.Point(38, 468)
        Me.chkAutopayList.Name = "chkAutopayList"
        Me.chkAutopayList.Size = New System.Drawing.Size(84, 17)
        Me.chkAutopayList.TabIndex = 35
        Me.chkAutopayList.Text = "Autopay List"
        Me.chkAutopayList.UseVisualStyleBackColor = true
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.Location = New System.Drawing.Point(579, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "YTD"
        '
        'chkAbsenceByPayPeriodYTD
        '
        Me.chkAbsenceByPayPeriodYTD.AutoSize = true
        Me.chkAbsenceByPayPeriodYTD.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkAbsenceByPayPeriodYTD.Location = New System.Drawing.Point(586, 271)
        Me.chkAbsenceByPayPeriodYTD.Name = "chkAbsenceByPayPeriodYTD"
        Me.chkAbsenceByPayPeriodYTD.Size = New System.Drawing.Size(29, 17)
        Me.chkAbsenceByPayPeriodYTD.TabIndex = 33
        Me.chkAbsenceByPayPeriodYTD.Text = " "
        Me.chkAbsenceByPayPeriodYTD.UseVisualStyleBackColor = true
        '
        'chkPensionDetailsYTD
        '
        Me.chkPensionDetailsYTD.AutoSize = true
        Me.chkPensionDetailsYTD.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPensionDetailsYTD.Location = New System.Drawing.Point(586, 205)
        Me.chkPensionDetailsYTD.Name = "chkPensionDetailsYTD"
        Me.chkPensionDetailsYTD.Size = New System.Drawing.Size(29, 17)
        Me.chkPensionDetailsYTD.TabIndex = 31
        Me.chkPensionDetailsYTD.Text = " "
        Me.chkPensionDetailsYTD.UseVisualStyleBackColor = true
        '
        'chkPensionSummaryYTD
        '
        Me.chkPensionSummaryYTD.AutoSize = true
        Me.chkPensionSummaryYTD.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPensionSummaryYTD.Location = New System.Drawing.Point(586, 172)
        Me.chkPensionSummaryYTD.Name = "chkPensionSummaryYTD"
        Me.chkPensionSummaryYTD.Size = New System.Drawing.Size(29, 17)
        Me.chkPensionSummaryYTD.TabIndex = 30
        Me.chkPensionSummaryYTD.Text = " "
        Me.chkPensionSummaryYTD.UseVisualStyleBackColor = true
        '
        'chkCompanyDivDepLocTotalsYTD
        '
        Me.chkCompanyDivDepLocTotalsYTD.AutoSize = true
        Me.chkCompanyDivDepLocTotalsYTD.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkCompanyDivDepLocTotalsYTD.Location = New System.Drawing.Point(586, 139)
        Me.chkCompanyDivDepLocTotalsYTD.Name = "chkCompanyDivDepLocTotalsYTD"
        Me.chkCompanyDivDepLocTotalsYTD.Size = New System.Drawing.Size(29, 17)
        Me.chkCompanyDivDepLocTotalsYTD.TabIndex = 29
        Me.chkCompanyDivDepLocTotalsYTD.Text = " "
        Me.chkCompanyDivDepLocTotalsYTD.UseVisualStyleBackColor = true
        '
        'chkPayrollSummaryYTD
        '
        Me.chkPayrollSummaryYTD.AutoSize = true
        Me.chkPayrollSummaryYTD.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPayrollSummaryYTD.Location = New System.Drawing.Point(586, 106)
        Me.chkPayrollSummaryYTD.Name = "chkPayrollSummaryYTD"
        Me.chkPayrollSummaryYTD.Size = New System.Drawing.Size(29, 17)
        Me.chkPayrollSummaryYTD.TabIndex = 28
        Me.chkPayrollSummaryYTD.Text = " "
        Me.chkPayrollSummaryYTD.UseVisualStyleBackColor = true
        '
        'chkAddDedAnalysisYTD
        '
        Me.chkAddDedAnalysisYTD.AutoSize = true
        Me.chkAddDedAnalysisYTD.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkAddDedAnalysisYTD.Location = New System.Drawing.Point(586, 73)
        Me.chkAddDedAnalysisYTD.Name = "chkAddDedAnalysisYTD"
        Me.chkAddDedAnalysisYTD.Size = New System.Drawing.Size(29, 17)
        Me.chkAddDedAnalysisYTD.TabIndex = 27
        Me.chkAddDedAnalysisYTD.Text = " "
        Me.chkAddDedAnalysisYTD.UseVisualStyleBackColor = true
        '
        'chkBACSList
        '
        Me.chkBACSList.AutoSize = true
        Me.chkBACSList.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkBACSList.Location = New System.Drawing.Point(381, 436)
        Me.chkBACSList.Name = "chkBACSList"
        Me.chkBACSList.Size = New System.Drawing.Size(73, 17)
        Me.chkBACSList.TabIndex = 25
        Me.chkBACSList.Text = "BACS List"
        Me.chkBACSList.UseVisualStyleBackColor = true
        '
        'chkChequeList
        '
        Me.chkChequeList.AutoSize = true
        Me.chkChequeList.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkChequeList.Location = New System.Drawing.Point(381, 403)
        Me.chkChequeList.Name = "chkChequeList"
        Me.chkChequeList.Size = New System.Drawing.Size(82, 17)
        Me.chkChequeList.TabIndex = 24
        Me.chkChequeList.Text = "Cheque List"
        Me.chkChequeList.UseVisualStyleBackColor = true
        '
        'chkEmployeeList
        '
        Me.chkEmployeeList.AutoSize = true
        Me.chkEmployeeList.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkEmployeeList.Location = New System.Drawing.Point(381, 370)
        Me.chkEmployeeList.Name = "chkEmployeeList"
        Me.chkEmployeeList.Size = New System.Drawing.Size(91, 17)
        Me.chkEmployeeList.TabIndex = 23
        Me.chkEmployeeList.Text = "Employee List"
        Me.chkEmployeeList.UseVisualStyleBackColor = true
        '
        'chkCashReceiptList
        '
        Me.chkCashReceiptList.AutoSize = true
        Me.chkCashReceiptList.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkCashReceiptList.Location = New System.Drawing.Point(381, 337)
        Me.chkCashReceiptList.Name = "chkCashReceiptList"
        Me.chkCashReceiptList.Size = New System.Drawing.Size(109, 17)
        Me.chkCashReceiptList.TabIndex = 22
        Me.chkCashReceiptList.Text = "Cash Receipt List"
        Me.chkCashReceiptList.UseVisualStyleBackColor = true
        '
        'chkCoinAnalysis
        '
        Me.chkCoinAnalysis.AutoSize = true
        Me.chkCoinAnalysis.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkCoinAnalysis.Location = New System.Drawing.Point(381, 304)
        Me.chkCoinAnalysis.Name = "chkCoinAnalysis"
        Me.chkCoinAnalysis.Size = New System.Drawing.Size(88, 17)
        Me.chkCoinAnalysis.TabIndex = 21
        Me.chkCoinAnalysis.Text = "Coin Analysis"
        Me.chkCoinAnalysis.UseVisualStyleBackColor = true
        '
        'chkAbsenceByPayPeriod
        '
        Me.chkAbsenceByPayPeriod.AutoSize = true
        Me.chkAbsenceByPayPeriod.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkAbsenceByPayPeriod.Location = New System.Drawing.Point(381, 271)
        Me.chkAbsenceByPayPeriod.Name = "chkAbsenceByPayPeriod"
        Me.chkAbsenceByPayPeriod.Size = New System.Drawing.Size(137, 17)
        Me.chkAbsenceByPayPeriod.TabIndex = 20
        Me.chkAbsenceByPayPeriod.Text = "Absence By Pay Period"
        Me.chkAbsenceByPayPeriod.UseVisualStyleBackColor = true
        '
        'chkPaymentSummary
        '
        Me.chkPaymentSummary.AutoSize = true
        Me.chkPaymentSummary.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPaymentSummary.Location = New System.Drawing.Point(381, 238)
        Me.chkPaymentSummary.Name = "chkPaymentSummary"
        Me.chkPaymentSummary.Size = New System.Drawing.Size(113, 17)
        Me.chkPaymentSummary.TabIndex = 19
        Me.chkPaymentSummary.Text = "Payment Summary"
        Me.chkPaymentSummary.UseVisualStyleBackColor = true
        '
        'chkPensionDetails
        '
        Me.chkPensionDetails.AutoSize = true
        Me.chkPensionDetails.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPensionDetails.Location = New System.Drawing.Point(381, 205)
        Me.chkPensionDetails.Name = "chkPensionDetails"
        Me.chkPensionDetails.Size = New System.Drawing.Size(99, 17)
        Me.chkPensionDetails.TabIndex = 18
        Me.chkPensionDetails.Text = "Pension Details"
        Me.chkPensionDetails.UseVisualStyleBackColor = true
        '
        'chkPensionSummary
        '
        Me.chkPensionSummary.AutoSize = true
        Me.chkPensionSummary.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPensionSummary.Location = New System.Drawing.Point(381, 172)
        Me.chkPensionSummary.Name = "chkPensionSummary"
        Me.chkPensionSummary.Size = New System.Drawing.Size(110, 17)
        Me.chkPensionSummary.TabIndex = 17
        Me.chkPensionSummary.Text = "Pension Summary"
        Me.chkPensionSummary.UseVisualStyleBackColor = true
        '
        'chkCompanyDivDepLocTotals
        '
        Me.chkCompanyDivDepLocTotals.AutoSize = true
        Me.chkCompanyDivDepLocTotals.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkCompanyDivDepLocTotals.Location = New System.Drawing.Point(381, 139)
        Me.chkCompanyDivDepLocTotals.Name = "chkCompanyDivDepLocTotals"
        Me.chkCompanyDivDepLocTotals.Size = New System.Drawing.Size(169, 17)
        Me.chkCompanyDivDepLocTotals.TabIndex = 16
        Me.chkCompanyDivDepLocTotals.Text = "Company Div/Dep/Loc Totals"
        Me.chkCompanyDivDepLocTotals.UseVisualStyleBackColor = true
        '
        'chkPayrollSummary
        '
        Me.chkPayrollSummary.AutoSize = true
        Me.chkPayrollSummary.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPayrollSummary.Location = New System.Drawing.Point(381, 106)
        Me.chkPayrollSummary.Name = "chkPayrollSummary"
        Me.chkPayrollSummary.Size = New System.Drawing.Size(103, 17)
        Me.chkPayrollSummary.TabIndex = 15
        Me.chkPayrollSummary.Text = "Payroll Summary"
        Me.chkPayrollSummary.UseVisualStyleBackColor = true
        '
        'chkAddDedAnalysis
        '
        Me.chkAddDedAnalysis.AutoSize = true
        Me.chkAddDedAnalysis.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkAddDedAnalysis.Location = New System.Drawing.Point(381, 73)
        Me.chkAddDedAnalysis.Name = "chkAddDedAnalysis"
        Me.chkAddDedAnalysis.Size = New System.Drawing.Size(169, 17)
        Me.chkAddDedAnalysis.TabIndex = 14
        Me.chkAddDedAnalysis.Text = "Additions/Deductions Analysis"
        Me.chkAddDedAnalysis.UseVisualStyleBackColor = true
        '
        'chkIRRemittance
        '
        Me.chkIRRemittance.AutoSize = true
        Me.chkIRRemittance.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkIRRemittance.Location = New System.Drawing.Point(381, 40)
        Me.chkIRRemittance.Name = "chkIRRemittance"
        Me.chkIRRemittance.Size = New System.Drawing.Size(94, 17)
        Me.chkIRRemittance.TabIndex = 13
        Me.chkIRRemittance.Text = "IR Remittance"
        Me.chkIRRemittance.UseVisualStyleBackColor = true
        '
        'chkStudentLoanYeartoDate
        '
        Me.chkStudentLoanYeartoDate.AutoSize = true
        Me.chkStudentLoanYeartoDate.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkStudentLoanYeartoDate.Location = New System.Drawing.Point(38, 436)
        Me.chkStudentLoanYeartoDate.Name = "chkStudentLoanYeartoDate"
        Me.chkStudentLoanYeartoDate.Size = New System.Drawing.Size(153, 17)
        Me.chkStudentLoanYeartoDate.TabIndex = 12
        Me.chkStudentLoanYeartoDate.Text = "Student Loan Year to Date"
        Me.chkStudentLoanYeartoDate.UseVisualStyleBackColor = true
        '
        'chkNIYeartoDate
        '
        Me.chkNIYeartoDate.AutoSize = true
        Me.chkNIYeartoDate.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkNIYeartoDate.Location = New System.Drawing.Point(38, 403)
        Me.chkNIYeartoDate.Name = "chkNIYeartoDate"
        Me.chkNIYeartoDate.Size = New System.Drawing.Size(100, 17)
        Me.chkNIYeartoDate.TabIndex = 11
        Me.chkNIYeartoDate.Text = "NI Year to Date"
        Me.chkNIYeartoDate.UseVisualStyleBackColor = true
        '
        'chkTaxYearToDate
        '
        Me.chkTaxYearToDate.AutoSize = true
        Me.chkTaxYearToDate.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkTaxYearToDate.Location = New System.Drawing.Point(38, 370)
        Me.chkTaxYearToDate.Name = "chkTaxYearToDate"
        Me.chkTaxYearToDate.Size = New System.Drawing.Size(107, 17)
        Me.chkTaxYearToDate.TabIndex = 10
        Me.chkTaxYearToDate.Text = "Tax Year to Date"
        Me.chkTaxYearToDate.UseVisualStyleBackColor = true
        '
        'chkStatutoryYearToDate
        '
        Me.chkStatutoryYearToDate.AutoSize = true
        Me.chkStatutoryYearToDate.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkStatutoryYearToDate.Location = New System.Drawing.Point(38, 337)
        Me.chkStatutoryYearToDate.Name = "chkStatutoryYearToDate"
        Me.chkStatutoryYearToDate.Size = New System.Drawing.Size(131, 17)
        Me.chkStatutoryYearToDate.TabIndex = 9
        Me.chkStatutoryYearToDate.Text = "Statutory Year to Date"
        Me.chkStatutoryYearToDate.UseVisualStyleBackColor = true
        '
        'chkEmployeeAbsenceByType
        '
        Me.chkEmployeeAbsenceByType.AutoSize = true
        Me.chkEmployeeAbsenceByType.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkEmployeeAbsenceByType.Location = New System.Drawing.Point(38, 304)
        Me.chkEmployeeAbsenceByType.Name = "chkEmployeeAbsenceByType"
        Me.chkEmployeeAbsenceByType.Size = New System.Drawing.Size(159, 17)
        Me.chkEmployeeAbsenceByType.TabIndex = 8
        Me.chkEmployeeAbsenceByType.Text = "Employee Absence By Type"
        Me.chkEmployeeAbsenceByType.UseVisualStyleBackColor = true
        '
        'ChkEmployeeAbsenceByDate
        '
        Me.ChkEmployeeAbsenceByDate.AutoSize = true
        Me.ChkEmployeeAbsenceByDate.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ChkEmployeeAbsenceByDate.Location = New System.Drawing.Point(38, 271)
        Me.ChkEmployeeAbsenceByDate.Name = "ChkEmployeeAbsenceByDate"
        Me.ChkEmployeeAbsenceByDate.Size = New System.Drawing.Size(158, 17)
        Me.ChkEmployeeAbsenceByDate.TabIndex = 7
        Me.ChkEmployeeAbsenceByDate.Text = "Employee Absence By Date"
        Me.ChkEmployeeAbsenceByDate.UseVisualStyleBackColor = true
        '
        'chkEmployeeP11sCombo
        '
        Me.chkEmployeeP11sCombo.AutoSize = true
        Me.chkEmployeeP11sCombo.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkEmployeeP11sCombo.Location = New System.Drawing.Point(38, 238)
        Me.chkEmployeeP11sCombo.Name = "chkEmployeeP11sCombo"
        Me.chkEmployeeP11sCombo.Size = New System.Drawing.Size(143, 17)
        Me.chkEmployeeP11sCombo.TabIndex = 6
        Me.chkEmployeeP11sCombo.Text = "Employee P11's (Combo)"
        Me.chkEmployeeP11sCombo.UseVisualStyleBackColor = true
        '
        'chkEmployeeP11sTax
        '
        Me.chkEmployeeP11sTax.AutoSize = true
        Me.chkEmployeeP11sTax.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkEmployeeP11sTax.Location = New System.Drawing.Point(38, 205)
        Me.chkEmployeeP11sTax.Name = "chkEmployeeP11sTax"
        Me.chkEmployeeP11sTax.Size = New System.Drawing.Size(128, 17)
        Me.chkEmployeeP11sTax.TabIndex = 5
        Me.chkEmployeeP11sTax.Text = "Employee P11's (Tax)"
        Me.chkEmployeeP11sTax.UseVisualStyleBackColor = true
        '
        'chkEmployeeP11sNIC
        '
        Me.chkEmployeeP11sNIC.AutoSize = true
        Me.chkEmployeeP11sNIC.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkEmployeeP11sNIC.Location = New System.Drawing.Point(38, 172)
        Me.chkEmployeeP11sNIC.Name = "chkEmployeeP11sNIC"
        Me.chkEmployeeP11sNIC.Size = New System.Drawing.Size(128, 17)
        Me.chkEmployeeP11sNIC.TabIndex = 4
        Me.chkEmployeeP11sNIC.Text = "Employee P11's (NIC)"
        Me.chkEmployeeP11sNIC.UseVisualStyleBackColor = true
        '
        'chkEmployeeDecrementingBalances
        '
        Me.chkEmployeeDecrementingBalances.AutoSize = true
        Me.chkEmployeeDecrementingBalances.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkEmployeeDecrementingBalances.Location = New System.Drawing.Point(38, 139)
        Me.chkEmployeeDecrementingBalances.Name = "chkEmployeeDecrementingBalances"
        Me.chkEmployeeDecrementingBalances.Size = New System.Drawing.Size(188, 17)
        Me.chkEmployeeDecrementingBalances.TabIndex = 3
        Me.chkEmployeeDecrementingBalances.Text = "Employee Decrementing Balances"
        Me.chkEmployeeDecrementingBalances.UseVisualStyleBackColor = true
        '
        'chkDetailedAEOs
        '
        Me.chkDetailedAEOs.AutoSize = true
        Me.chkDetailedAEOs.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkDetailedAEOs.Location = New System.Drawing.Point(38, 106)
        Me.chkDetailedAEOs.Name = "chkDetailedAEOs"
        Me.chkDetailedAEOs.Size = New System.Drawing.Size(144, 17)
        Me.chkDetailedAEOs.TabIndex = 2
        Me.chkDetailedAEOs.Text = "Employee detailed AEO's"
        Me.chkDetailedAEOs.UseVisualStyleBackColor = true
        '
        'chkCalculationAudit
        '
        Me.chkCalculationAudit.AutoSize = true
        Me.chkCalculationAudit.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkCalculationAudit.Location = New System.Drawing.Point(38, 73)
        Me.chkCalculationAudit.Name = "chkCalculationAudit"
        Me.chkCalculationAudit.Size = New System.Drawing.Size(105, 17)
        Me.chkCalculationAudit.TabIndex = 1
        Me.chkCalculationAudit.Text = "Calculation Audit"
        Me.chkCalculationAudit.UseVisualStyleBackColor = true
        '
        'chkPayslip
        '
        Me.chkPayslip.AutoSize = true
        Me.chkPayslip.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPayslip.Location = New System.Drawing.Point(38, 40)
        Me.chkPayslip.Name = "chkPayslip"
        Me.chkPayslip.Size = New System.Drawing.Size(59, 17)
        Me.chkPayslip.TabIndex = 0
        Me.chkPayslip.Text = "Payslip"
        Me.chkPayslip.UseVisualStyleBackColor = true
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chkEmployeeDetailList)
        Me.TabPage2.Controls.Add(Me.chkEmployeeAddressList)
        Me.TabPage2.Controls.Add(Me.chkPayslipsSummary)
        Me.TabPage2.Controls.Add(Me.chkReconciliationReport)
        Me.TabPage2.Controls.Add(Me.chkPensionYTDSummary)
        Me.TabPage2.Controls.Add(Me.chkEmployeeCostReport)
        Me.TabPage2.Controls.Add(Me.chkDepartmentalCostingTotals)
        Me.TabPage2.Controls.Add(Me.chkDepartmentalCosting)
        Me.TabPage2.Controls.Add(Me.chkBACSAuthorisation)
        Me.TabPage2.Controls.Add(Me.chkDetailedHolidayCredits)
        Me.TabPage2.Controls.Add(Me.chkHolidayCredits)
        Me.TabPage2.Controls.Add(Me.chkAverageHours)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(695, 500)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Pro-Reports"
        Me.TabPage2.UseVisualStyleBackColor = true
        '
        'chkEmployeeDetailList
        '
        Me.chkEmployeeDetailList.AutoSize = true
        Me.chkEmployeeDetailList.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkEmployeeDetailList.Location = New System.Drawing.Point(40, 408)
        Me.chkEmployeeDetailList.Name = "chkEmployeeDetailList"
        Me.chkEmployeeDetailList.Size = New System.Drawing.Size(91, 17)
        Me.chkEmployeeDetailList.TabIndex = 23
        Me.chkEmployeeDetailList.Text = "Employee List"
        Me.chkEmployeeDetailList.UseVisualStyleBackColor = true
        '
        'chkEmployeeAddressList
        '
        Me.chkEmployeeAddressList.AutoSize = true
        Me.chkEmployeeAddressList.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkEmployeeAddressList.Location = New System.Drawing.Point(40, 375)
        Me.chkEmployeeAddressList.Name = "chkEmployeeAddressList"
        Me.chkEmployeeAddressList.Size = New System.Drawing.Size(132, 17)
        Me.chkEmployeeAddressList.TabIndex = 22
        Me.chkEmployeeAddressList.Text = "Employee Address List"
        Me.chkEmployeeAddressList.UseVisualStyleBackColor = true
        '
        'chkPayslipsSummary
        '
        Me.chkPayslipsSummary.AutoSize = true
        Me.chkPayslipsSummary.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPayslipsSummary.Location = New System.Drawing.Point(40, 342)
        Me.chkPayslipsSummary.Name = "chkPayslipsSummary"
        Me.chkPayslipsSummary.Size = New System.Drawing.Size(105, 17)
        Me.chkPayslipsSummary.TabIndex = 21
        Me.chkPayslipsSummary.Text = "Payslip Summary"
        Me.chkPayslipsSummary.UseVisualStyleBackColor = true
        '
        'chkReconciliationReport
        '
        Me.chkReconciliationReport.AutoSize = true
        Me.chkReconciliationReport.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkReconciliationReport.Location = New System.Drawing.Point(40, 309)
        Me.chkReconciliationReport.Name = "chkReconciliationReport"
        Me.chkReconciliationReport.Size = New System.Drawing.Size(130, 17)
        Me.chkReconciliationReport.TabIndex = 20
        Me.chkReconciliationReport.Text = "Reconcilliation Report"
        Me.chkReconciliationReport.UseVisualStyleBackColor = true
        '
        'chkPensionYTDSummary
        '
        Me.chkPensionYTDSummary.AutoSize = true
        Me.chkPensionYTDSummary.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPensionYTDSummary.Location = New System.Drawing.Point(40, 276)
        Me.chkPensionYTDSummary.Name = "chkPensionYTDSummary"
        Me.chkPensionYTDSummary.Size = New System.Drawing.Size(135, 17)
        Me.chkPensionYTDSummary.TabIndex = 19
        Me.chkPensionYTDSummary.Text = "Pension YTD Summary"
        Me.chkPensionYTDSummary.UseVisualStyleBackColor = true
        '
        'chkEmployeeCostReport
        '
        Me.chkEmployeeCostReport.AutoSize = true
        Me.chkEmployeeCostReport.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkEmployeeCostReport.Location = New System.Drawing.Point(40, 243)
        Me.chkEmployeeCostReport.Name = "chkEmployeeCostReport"
        Me.chkEmployeeCostReport.Size = New System.Drawing.Size(131, 17)
        Me.chkEmployeeCostReport.TabIndex = 18
        Me.chkEmployeeCostReport.Text = "Employee Cost Report"
        Me.chkEmployeeCostReport.UseVisualStyleBackColor = true
        '
        'chkDepartmentalCostingTotals
        '
        Me.chkDepartmentalCostingTotals.AutoSize = true
        Me.chkDepartmentalCostingTotals.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkDepartmentalCostingTotals.Location = New System.Drawing.Point(40, 210)
        Me.chkDepartmentalCostingTotals.Name = "chkDepartmentalCostingTotals"
        Me.chkDepartmentalCostingTotals.Size = New System.Drawing.Size(159, 17)
        Me.chkDepartmentalCostingTotals.TabIndex = 17
        Me.chkDepartmentalCostingTotals.Text = "Departmental Costing Totals"
        Me.chkDepartmentalCostingTotals.UseVisualStyleBackColor = true
        '
        'chkDepartmentalCosting
        '
        Me.chkDepartmentalCosting.AutoSize = true
        Me.chkDepartmentalCosting.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkDepartmentalCosting.Location = New System.Drawing.Point(40, 177)
        Me.chkDepartmentalCosting.Name = "chkDepartmentalCosting"
        Me.chkDepartmentalCosting.Size = New System.Drawing.Size(127, 17)
        Me.chkDepartmentalCosting.TabIndex = 16
        Me.chkDepartmentalCosting.Text = "Departmental Costing"
        Me.chkDepartmentalCosting.UseVisualStyleBackColor = true
        '
        'chkBACSAuthorisation
        '
        Me.chkBACSAuthorisation.AutoSize = true
        Me.chkBACSAuthorisation.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkBACSAuthorisation.Location = New System.Drawing.Point(40, 144)
        Me.chkBACSAuthorisation.Name = "chkBACSAuthorisation"
        Me.chkBACSAuthorisation.Size = New System.Drawing.Size(118, 17)
        Me.chkBACSAuthorisation.TabIndex = 15
        Me.chkBACSAuthorisation.Text = "BACS Authorisation"
        Me.chkBACSAuthorisation.UseVisualStyleBackColor = true
        '
        'chkDetailedHolidayCredits
        '
        Me.chkDetailedHolidayCredits.AutoSize = true
        Me.chkDetailedHolidayCredits.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkDetailedHolidayCredits.Location = New System.Drawing.Point(40, 111)
        Me.chkDetailedHolidayCredits.Name = "chkDetailedHolidayCredits"
        Me.chkDetailedHolidayCredits.Size = New System.Drawing.Size(138, 17)
        Me.chkDetailedHolidayCredits.TabIndex = 14
        Me.chkDetailedHolidayCredits.Text = "Detailed Holiday Credits"
        Me.chkDetailedHolidayCredits.UseVisualStyleBackColor = true
        '
        'chkHolidayCredits
        '
        Me.chkHolidayCredits.AutoSize = true
        Me.chkHolidayCredits.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkHolidayCredits.Location = New System.Drawing.Point(40, 78)
        Me.chkHolidayCredits.Name = "chkHolidayCredits"
        Me.chkHolidayCredits.Size = New System.Drawing.Size(95, 17)
        Me.chkHolidayCredits.TabIndex = 13
        Me.chkHolidayCredits.Text = "Holiday credits"
        Me.chkHolidayCredits.UseVisualStyleBackColor = true
        '
        'chkAverageHours
        '
        Me.chkAverageHours.AutoSize = true
        Me.chkAverageHours.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkAverageHours.Location = New System.Drawing.Point(40, 45)
        Me.chkAverageHours.Name = "chkAverageHours"
        Me.chkAverageHours.Size = New System.Drawing.Size(97, 17)
        Me.chkAverageHours.TabIndex = 12
        Me.chkAverageHours.Text = "Average Hours"
        Me.chkAverageHours.UseVisualStyleBackColor = true
        '
        'chkPrintPreview
        '
        Me.chkPrintPreview.AutoSize = true
        Me.chkPrintPreview.Location = New System.Drawing.Point(36, 596)
        Me.chkPrintPreview.Name = "chkPrintPreview"
        Me.chkPrintPreview.Size = New System.Drawing.Size(128, 17)
        Me.chkPrintPreview.TabIndex = 5
        Me.chkPrintPreview.Text = "Print Preview Reports"
        Me.chkPrintPreview.UseVisualStyleBackColor = true
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(384, 592)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(73, 35)
        Me.cmdPrint.TabIndex = 6
        Me.cmdPrint.Text = "&Print"
        Me.cmdPrint.UseVisualStyleBackColor = true
        '
        'cmdUndo
        '
        Me.cmdUndo.Location = New System.Drawing.Point(472, 592)
        Me.cmdUndo.Name = "cmdUndo"
        Me.cmdUndo.Size = New System.Drawing.Size(73, 35)
        Me.cmdUndo.TabIndex = 7
        Me.cmdUndo.Text = "&Undo"
        Me.cmdUndo.UseVisualStyleBackColor = true
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(562, 592)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(73, 35)
        Me.cmdSave.TabIndex = 8
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = true
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(650, 592)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(73, 35)
        Me.cmdClose.TabIndex = 9
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = true
        '
        'CheckBox28
        '
        Me.CheckBox28.AutoSize = true
        Me.CheckBox28.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox28.Location = New System.Drawing.Point(38, 403)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Size = New System.Drawing.Size(100, 17)
        Me.CheckBox28.TabIndex = 11
        Me.CheckBox28.Text = "NI Year to Date"
        Me.CheckBox28.UseVisualStyleBackColor = true
        '
        'CheckBox29
        '
        Me.CheckBox29.AutoSize = true
        Me.CheckBox29.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox29.Location = New System.Drawing.Point(38, 370)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Size = New System.Drawing.Size(107, 17)
        Me.CheckBox29.TabIndex = 10
        Me.CheckBox29.Text = "Tax Year to Date"
        Me.CheckBox29.UseVisualStyleBackColor = true
        '
        'CheckBox30
        '
        Me.CheckBox30.AutoSize = true
        Me.CheckBox30.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox30.Location = New System.Drawing.Point(38, 337)
        Me.CheckBox30.Name = "CheckBox30"
        Me.CheckBox30.Size = New System.Drawing.Size(131, 17)
        Me.CheckBox30.TabIndex = 9
        Me.CheckBox30.Text = "Statutory Year to Date"
        Me.CheckBox30.UseVisualStyleBackColor = true
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.Location = New System.Drawing.Point(579, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "YTD"
        '
        'CheckBox31
        '
        Me.CheckBox31.AutoSize = true
        Me.CheckBox31.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox31.Location = New System.Drawing.Point(586, 271)
        Me.CheckBox31.Name = "CheckBox31"
        Me.CheckBox31.Size = New System.Drawing.Size(29, 17)
        Me.CheckBox31.TabIndex = 33
        Me.CheckBox31.Text = " "
        Me.CheckBox31.UseVisualStyleBackColor = true
        '
        'CheckBox32
        '
        Me.CheckBox32.AutoSize = true
        Me.CheckBox32.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox32.Location = New System.Drawing.Point(586, 205)
        Me.CheckBox32.Name = "CheckBox32"
        Me.CheckBox32.Size = New System.Drawing.Size(29, 17)
        Me.CheckBox32.TabIndex = 31
        Me.CheckBox32.Text = " "
        Me.CheckBox32.UseVisualStyleBackColor = true
        '
        'CheckBox34
        '
        Me.CheckBox34.AutoSize = true
        Me.CheckBox34.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox34.Location = New System.Drawing.Point(586, 172)
        Me.CheckBox34.Name = "CheckBox34"
        Me.CheckBox34.Size = New System.Drawing.Size(29, 17)
        Me.CheckBox34.TabIndex = 30
        Me.CheckBox34.Text = " "
        Me.CheckBox34.UseVisualStyleBackColor = true
        '
        'CheckBox41
        '
        Me.CheckBox41.AutoSize = true
        Me.CheckBox41.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox41.Location = New System.Drawing.Point(586, 139)
        Me.CheckBox41.Name = "CheckBox41"
        Me.CheckBox41.Size = New System.Drawing.Size(29, 17)
        Me.CheckBox41.TabIndex = 29
        Me.CheckBox41.Text = " "
        Me.CheckBox41.UseVisualStyleBackColor = true
        '
        'CheckBox42
        '
        Me.CheckBox42.AutoSize = true
        Me.CheckBox42.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox42.Location = New System.Drawing.Point(586, 106)
        Me.CheckBox42.Name = "CheckBox42"
        Me.CheckBox42.Size = New System.Drawing.Size(29, 17)
        Me.CheckBox42.TabIndex = 28
        Me.CheckBox42.Text = " "
        Me.CheckBox42.UseVisualStyleBackColor = true
        '
        'CheckBox43
        '
        Me.CheckBox43.AutoSize = true
        Me.CheckBox43.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox43.Location = New System.Drawing.Point(586, 73)
        Me.CheckBox43.Name = "CheckBox43"
        Me.CheckBox43.Size = New System.Drawing.Size(29, 17)
        Me.CheckBox43.TabIndex = 27
        Me.CheckBox43.Text = " "
        Me.CheckBox43.UseVisualStyleBackColor = true
        '
        'CheckBox44
        '
        Me.CheckBox44.AutoSize = true
        Me.CheckBox44.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox44.Location = New System.Drawing.Point(586, 40)
        Me.CheckBox44.Name = "CheckBox44"
        Me.CheckBox44.Size = New System.Drawing.Size(29, 17)
        Me.CheckBox44.TabIndex = 26
        Me.CheckBox44.Text = " "
        Me.CheckBox44.UseVisualStyleBackColor = true
        '
        'CheckBox45
        '
        Me.CheckBox45.AutoSize = true
        Me.CheckBox45.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox45.Location = New System.Drawing.Point(381, 436)
        Me.CheckBox45.Name = "CheckBox45"
        Me.CheckBox45.Size = New System.Drawing.Size(73, 17)
        Me.CheckBox45.TabIndex = 25
        Me.CheckBox45.Text = "BACS List"
        Me.CheckBox45.UseVisualStyleBackColor = true
        '
        'CheckBox46
        '
        Me.CheckBox46.AutoSize = true
        Me.CheckBox46.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox46.Location = New System.Drawing.Point(381, 403)
        Me.CheckBox46.Name = "CheckBox46"
        Me.CheckBox46.Size = New System.Drawing.Size(82, 17)
        Me.CheckBox46.TabIndex = 24
        Me.CheckBox46.Text = "Cheque List"
        Me.CheckBox46.UseVisualStyleBackColor = true
        '
        'CheckBox47
        '
        Me.CheckBox47.AutoSize = true
        Me.CheckBox47.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox47.Location = New System.Drawing.Point(381, 370)
        Me.CheckBox47.Name = "CheckBox47"
        Me.CheckBox47.Size = New System.Drawing.Size(91, 17)
        Me.CheckBox47.TabIndex = 23
        Me.CheckBox47.Text = "Employee List"
        Me.CheckBox47.UseVisualStyleBackColor = true
        '
        'CheckBox48
        '
        Me.CheckBox48.AutoSize = true
        Me.CheckBox48.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox48.Location = New System.Drawing.Point(381, 337)
        Me.CheckBox48.Name = "CheckBox48"
        Me.CheckBox48.Size = New System.Drawing.Size(109, 17)
        Me.CheckBox48.TabIndex = 22
        Me.CheckBox48.Text = "Cash Receipt List"
        Me.CheckBox48.UseVisualStyleBackColor = true
        '
        'CheckBox49
        '
        Me.CheckBox49.AutoSize = true
        Me.CheckBox49.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox49.Location = New System.Drawing.Point(381, 304)
        Me.CheckBox49.Name = "CheckBox49"
        Me.CheckBox49.Size = New System.Drawing.Size(88, 17)
        Me.CheckBox49.TabIndex = 21
        Me.CheckBox49.Text = "Coin Analysis"
        Me.CheckBox49.UseVisualStyleBackColor = true
        '
        'CheckBox50
        '
        Me.CheckBox50.AutoSize = true
        Me.CheckBox50.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox50.Location = New System.Drawing.Point(381, 271)
        Me.CheckBox50.Name = "CheckBox50"
        Me.CheckBox50.Size = New System.Drawing.Size(137, 17)
        Me.CheckBox50.TabIndex = 20
        Me.CheckBox50.Text = "Absence By Pay Period"
        Me.CheckBox50.UseVisualStyleBackColor = true
        '
        'CheckBox51
        '
        Me.CheckBox51.AutoSize = true
        Me.CheckBox51.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox51.Location = New System.Drawing.Point(381, 238)
        Me.CheckBox51.Name = "CheckBox51"
        Me.CheckBox51.Size = New System.Drawing.Size(113, 17)
        Me.CheckBox51.TabIndex = 19
        Me.CheckBox51.Text = "Payment Summary"
        Me.CheckBox51.UseVisualStyleBackColor = true
        '
        'CheckBox52
        '
        Me.CheckBox52.AutoSize = true
        Me.CheckBox52.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox52.Location = New System.Drawing.Point(381, 205)
        Me.CheckBox52.Name = "CheckBox52"
        Me.CheckBox52.Size = New System.Drawing.Size(99, 17)
        Me.CheckBox52.TabIndex = 18
        Me.CheckBox52.Text = "Pension Details"
        Me.CheckBox52.UseVisualStyleBackColor = true
        '
        'CheckBox53
        '
        Me.CheckBox53.AutoSize = true
        Me.CheckBox53.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox53.Location = New System.Drawing.Point(381, 172)
        Me.CheckBox53.Name = "CheckBox53"
        Me.CheckBox53.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox53.TabIndex = 17
        Me.CheckBox53.Text = "Pension Summary"
        Me.CheckBox53.UseVisualStyleBackColor = true
        '
        'CheckBox54
        '
        Me.CheckBox54.AutoSize = true
        Me.CheckBox54.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox54.Location = New System.Drawing.Point(381, 139)
        Me.CheckBox54.Name = "CheckBox54"
        Me.CheckBox54.Size = New System.Drawing.Size(169, 17)
        Me.CheckBox54.TabIndex = 16
        Me.CheckBox54.Text = "Company Div/Dep/Loc Totals"
        Me.CheckBox54.UseVisualStyleBackColor = true
        '
        'CheckBox55
        '
        Me.CheckBox55.AutoSize = true
        Me.CheckBox55.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox55.Location = New System.Drawing.Point(381, 106)
        Me.CheckBox55.Name = "CheckBox55"
        Me.CheckBox55.Size = New System.Drawing.Size(103, 17)
        Me.CheckBox55.TabIndex = 15
        Me.CheckBox55.Text = "Payroll Summary"
        Me.CheckBox55.UseVisualStyleBackColor = true
        '
        'CheckBox56
        '
        Me.CheckBox56.AutoSize = true
        Me.CheckBox56.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox56.Location = New System.Drawing.Point(381, 73)
        Me.CheckBox56.Name = "CheckBox56"
        Me.CheckBox56.Size = New System.Drawing.Size(169, 17)
        Me.CheckBox56.TabIndex = 14
        Me.CheckBox56.Text = "Additions/Deductions Analysis"
        Me.CheckBox56.UseVisualStyleBackColor = true
        '
        'CheckBox57
        '
        Me.CheckBox57.AutoSize = true
        Me.CheckBox57.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox57.Location = New System.Drawing.Point(381, 40)
        Me.CheckBox57.Name = "CheckBox57"
        Me.CheckBox57.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox57.TabIndex = 13
        Me.CheckBox57.Text = "IR Remittance"
        Me.CheckBox57.UseVisualStyleBackColor = true
        '
        'CheckBox58
        '
        Me.CheckBox58.AutoSize = true
        Me.CheckBox58.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox58.Location = New System.Drawing.Point(38, 436)
        Me.CheckBox58.Name = "CheckBox58"
        Me.CheckBox58.Size = New System.Drawing.Size(153, 17)
        Me.CheckBox58.TabIndex = 12
        Me.CheckBox58.Text = "Student Loan Year to Date"
        Me.CheckBox58.UseVisualStyleBackColor = true
        '
        'CheckBox59
        '
        Me.CheckBox59.AutoSize = true
        Me.CheckBox59.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox59.Location = New System.Drawing.Point(38, 304)
        Me.CheckBox59.Name = "CheckBox59"
        Me.CheckBox59.Size = New System.Drawing.Size(159, 17)
        Me.CheckBox59.TabIndex = 8
        Me.CheckBox59.Text = "Employee Absence By Type"
        Me.CheckBox59.UseVisualStyleBackColor = true
        '
        'CheckBox60
        '
        Me.CheckBox60.AutoSize = true
        Me.CheckBox60.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox60.Location = New System.Drawing.Point(38, 271)
        Me.CheckBox60.Name = "CheckBox60"
        Me.CheckBox60.Size = New System.Drawing.Size(158, 17)
        Me.CheckBox60.TabIndex = 7
        Me.CheckBox60.Text = "Employee Absence By Date"
        Me.CheckBox60.UseVisualStyleBackColor = true
        '
        'CheckBox61
        '
        Me.CheckBox61.AutoSize = true
        Me.CheckBox61.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox61.Location = New System.Drawing.Point(38, 238)
        Me.CheckBox61.Name = "CheckBox61"
        Me.CheckBox61.Size = New System.Drawing.Size(143, 17)
        Me.CheckBox61.TabIndex = 6
        Me.CheckBox61.Text = "Employee P11's (Combo)"
        Me.CheckBox61.UseVisualStyleBackColor = true
        '
        'CheckBox62
        '
        Me.CheckBox62.AutoSize = true
        Me.CheckBox62.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox62.Location = New System.Drawing.Point(38, 205)
        Me.CheckBox62.Name = "CheckBox62"
        Me.CheckBox62.Size = New System.Drawing.Size(128, 17)
        Me.CheckBox62.TabIndex = 5
        Me.CheckBox62.Text = "Employee P11's (Tax)"
        Me.CheckBox62.UseVisualStyleBackColor = true
        '
        'CheckBox63
        '
        Me.CheckBox63.AutoSize = true
        Me.CheckBox63.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox63.Location = New System.Drawing.Point(38, 172)
        Me.CheckBox63.Name = "CheckBox63"
        Me.CheckBox63.Size = New System.Drawing.Size(128, 17)
        Me.CheckBox63.TabIndex = 4
        Me.CheckBox63.Text = "Employee P11's (NIC)"
        Me.CheckBox63.UseVisualStyleBackColor = true
        '
        'CheckBox64
        '
        Me.CheckBox64.AutoSize = true
        Me.CheckBox64.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox64.Location = New System.Drawing.Point(38, 139)
        Me.CheckBox64.Name = "CheckBox64"
        Me.CheckBox64.Size = New System.Drawing.Size(188, 17)
        Me.CheckBox64.TabIndex = 3
        Me.CheckBox64.Text = "Employee Decrementing Balances"
        Me.CheckBox64.UseVisualStyleBackColor = true
        '
        'CheckBox65
        '
        Me.CheckBox65.AutoSize = true
        Me.CheckBox65.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox65.Location = New System.Drawing.Point(38, 106)
        Me.CheckBox65.Name = "CheckBox65"
        Me.CheckBox65.Size = New System.Drawing.Size(144, 17)
        Me.CheckBox65.TabIndex = 2
        Me.CheckBox65.Text = "Employee detailed AEO's"
        Me.CheckBox65.UseVisualStyleBackColor = true
        '
        'CheckBox66
        '
        Me.CheckBox66.AutoSize = true
        Me.CheckBox66.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox66.Location = New System.Drawing.Point(38, 73)
        Me.CheckBox66.Name = "CheckBox66"
        Me.CheckBox66.Size = New System.Drawing.Size(105, 17)
        Me.CheckBox66.TabIndex = 1
        Me.CheckBox66.Text = "Calculation Audit"
        Me.CheckBox66.UseVisualStyleBackColor = true
        '
        'CheckBox67
        '
        Me.CheckBox67.AutoSize = true
        Me.CheckBox67.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox67.Location = New System.Drawing.Point(38, 40)
        Me.CheckBox67.Name = "CheckBox67"
        Me.CheckBox67.Size = New System.Drawing.Size(59, 17)
        Me.CheckBox67.TabIndex = 0
        Me.CheckBox67.Text = "Payslip"
        Me.CheckBox67.UseVisualStyleBackColor = true
        '
        'CheckBox68
        '
        Me.CheckBox68.AutoSize = true
        Me.CheckBox68.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox68.Location = New System.Drawing.Point(38, 403)
        Me.CheckBox68.Name = "CheckBox68"
        Me.CheckBox68.Size = New System.Drawing.Size(100, 17)
        Me.CheckBox68.TabIndex = 11
        Me.CheckBox68.Text = "NI Year to Date"
        Me.CheckBox68.UseVisualStyleBackColor = true
        '
        'CheckBox69
        '
        Me.CheckBox69.AutoSize = true
        Me.CheckBox69.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox69.Location = New System.Drawing.Point(38, 370)
        Me.CheckBox69.Name = "CheckBox69"
        Me.CheckBox69.Size = New System.Drawing.Size(107, 17)
        Me.CheckBox69.TabIndex = 10
        Me.CheckBox69.Text = "Tax Year to Date"
        Me.CheckBox69.UseVisualStyleBackColor = true
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.Location = New System.Drawing.Point(579, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "YTD"
        '
        'CheckBox70
        '
        Me.CheckBox70.AutoSize = true
        Me.CheckBox70.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox70.Location = New System.Drawing.Point(586, 271)
        Me.CheckBox70.Name = "CheckBox70"
        Me.CheckBox70.Size = New System.Drawing.Size(29, 17)
        Me.CheckBox70.TabIndex = 33
        Me.CheckBox70.Text = " "
        Me.CheckBox70.UseVisualStyleBackColor = true
        '
        'CheckBox71
        '
        Me.CheckBox71.AutoSize = true
        Me.CheckBox71.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox71.Location = New System.Drawing.Point(586, 205)
        Me.CheckBox71.Name = "CheckBox71"
        Me.CheckBox71.Size = New System.Drawing.Size(29, 17)
        Me.CheckBox71.TabIndex = 31
        Me.CheckBox71.Text = " "
        Me.CheckBox71.UseVisualStyleBackColor = true
        '
        'CheckBox72
        '
        Me.CheckBox72.AutoSize = true
        Me.CheckBox72.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox72.Location = New System.Drawing.Point(586, 172)
        Me.CheckBox72.Name = "CheckBox72"
        Me.CheckBox72.Size = New System.Drawing.Size(29, 17)
        Me.CheckBox72.TabIndex = 30
        Me.CheckBox72.Text = " "
        Me.CheckBox72.UseVisualStyleBackColor = true
        '
        'CheckBox73
        '
        Me.CheckBox73.AutoSize = true
        Me.CheckBox73.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox73.Location = New System.Drawing.Point(586, 139)
        Me.CheckBox73.Name = "CheckBox73"
        Me.CheckBox73.Size = New System.Drawing.Size(29, 17)
        Me.CheckBox73.TabIndex = 29
        Me.CheckBox73.Text = " "
        Me.CheckBox73.UseVisualStyleBackColor = true
        '
        'CheckBox74
        '
        Me.CheckBox74.AutoSize = true
        Me.CheckBox74.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox74.Location = New System.Drawing.Point(586, 106)
        Me.CheckBox74.Name = "CheckBox74"
        Me.CheckBox74.Size = New System.Drawing.Size(29, 17)
        Me.CheckBox74.TabIndex = 28
        Me.CheckBox74.Text = " "
        Me.CheckBox74.UseVisualStyleBackColor = true
        '
        'CheckBox75
        '
        Me.CheckBox75.AutoSize = true
        Me.CheckBox75.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox75.Location = New System.Drawing.Point(586, 73)
        Me.CheckBox75.Name = "CheckBox75"
        Me.CheckBox75.Size = New System.Drawing.Size(29, 17)
        Me.CheckBox75.TabIndex = 27
        Me.CheckBox75.Text = " "
        Me.CheckBox75.UseVisualStyleBackColor = true
        '
        'CheckBox76
        '
        Me.CheckBox76.AutoSize = true
        Me.CheckBox76.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox76.Location = New System.Drawing.Point(586, 40)
        Me.CheckBox76.Name = "CheckBox76"
        Me.CheckBox76.Size = New System.Drawing.Size(29, 17)
        Me.CheckBox76.TabIndex = 26
        Me.CheckBox76.Text = " "
        Me.CheckBox76.UseVisualStyleBackColor = true
        '
        'CheckBox77
        '
        Me.CheckBox77.AutoSize = true
        Me.CheckBox77.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox77.Location = New System.Drawing.Point(381, 436)
        Me.CheckBox77.Name = "CheckBox77"
        Me.CheckBox77.Size = New System.Drawing.Size(73, 17)
        Me.CheckBox77.TabIndex = 25
        Me.CheckBox77.Text = "BACS List"
        Me.CheckBox77.UseVisualStyleBackColor = true
        '
        'CheckBox78
        '
        Me.CheckBox78.AutoSize = true
        Me.CheckBox78.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox78.Location = New System.Drawing.Point(381, 403)
        Me.CheckBox78.Name = "CheckBox78"
        Me.CheckBox78.Size = New System.Drawing.Size(82, 17)
        Me.CheckBox78.TabIndex = 24
        Me.CheckBox78.Text = "Cheque List"
        Me.CheckBox78.UseVisualStyleBackColor = true
        '
        'CheckBox79
        '
        Me.CheckBox79.AutoSize = true
        Me.CheckBox79.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox79.Location = New System.Drawing.Point(381, 370)
        Me.CheckBox79.Name = "CheckBox79"
        Me.CheckBox79.Size = New System.Drawing.Size(91, 17)
        Me.CheckBox79.TabIndex = 23
        Me.CheckBox79.Text = "Employee List"
        Me.CheckBox79.UseVisualStyleBackColor = true
        '
        'CheckBox80
        '
        Me.CheckBox80.AutoSize = true
        Me.CheckBox80.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox80.Location = New System.Drawing.Point(381, 337)
        Me.CheckBox80.Name = "CheckBox80"
        Me.CheckBox80.Size = New System.Drawing.Size(109, 17)
        Me.CheckBox80.TabIndex = 22
        Me.CheckBox80.Text = "Cash Receipt List"
        Me.CheckBox80.UseVisualStyleBackColor = true
        '
        'CheckBox81
        '
        Me.CheckBox81.AutoSize = true
        Me.CheckBox81.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox81.Location = New System.Drawing.Point(381, 304)
        Me.CheckBox81.Name = "CheckBox81"
        Me.CheckBox81.Size = New System.Drawing.Size(88, 17)
        Me.CheckBox81.TabIndex = 21
        Me.CheckBox81.Text = "Coin Analysis"
        Me.CheckBox81.UseVisualStyleBackColor = true
        '
        'CheckBox82
        '
        Me.CheckBox82.AutoSize = true
        Me.CheckBox82.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox82.Location = New System.Drawing.Point(381, 271)
        Me.CheckBox82.Name = "CheckBox82"
        Me.CheckBox82.Size = New System.Drawing.Size(137, 17)
        Me.CheckBox82.TabIndex = 20
        Me.CheckBox82.Text = "Absence By Pay Period"
        Me.CheckBox82.UseVisualStyleBackColor = true
        '
        'CheckBox83
        '
        Me.CheckBox83.AutoSize = true
        Me.CheckBox83.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox83.Location = New System.Drawing.Point(381, 238)
        Me.CheckBox83.Name = "CheckBox83"
        Me.CheckBox83.Size = New System.Drawing.Size(113, 17)
        Me.CheckBox83.TabIndex = 19
        Me.CheckBox83.Text = "Payment Summary"
        Me.CheckBox83.UseVisualStyleBackColor = true
        '
        'CheckBox84
        '
        Me.CheckBox84.AutoSize = true
        Me.CheckBox84.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox84.Location = New System.Drawing.Point(381, 205)
        Me.CheckBox84.Name = "CheckBox84"
        Me.CheckBox84.Size = New System.Drawing.Size(99, 17)
        Me.CheckBox84.TabIndex = 18
        Me.CheckBox84.Text = "Pension Details"
        Me.CheckBox84.UseVisualStyleBackColor = true
        '
        'CheckBox85
        '
        Me.CheckBox85.AutoSize = true
        Me.CheckBox85.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox85.Location = New System.Drawing.Point(381, 172)
        Me.CheckBox85.Name = "CheckBox85"
        Me.CheckBox85.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox85.TabIndex = 17
        Me.CheckBox85.Text = "Pension Summary"
        Me.CheckBox85.UseVisualStyleBackColor = true
        '
        'CheckBox86
        '
        Me.CheckBox86.AutoSize = true
        Me.CheckBox86.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox86.Location = New System.Drawing.Point(381, 139)
        Me.CheckBox86.Name = "CheckBox86"
        Me.CheckBox86.Size = New System.Drawing.Size(169, 17)
        Me.CheckBox86.TabIndex = 16
        Me.CheckBox86.Text = "Company Div/Dep/Loc Totals"
        Me.CheckBox86.UseVisualStyleBackColor = true
        '
        'CheckBox87
        '
        Me.CheckBox87.AutoSize = true
        Me.CheckBox87.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox87.Location = New System.Drawing.Point(381, 106)
        Me.CheckBox87.Name = "CheckBox87"
        Me.CheckBox87.Size = New System.Drawing.Size(103, 17)
        Me.CheckBox87.TabIndex = 15
        Me.CheckBox87.Text = "Payroll Summary"
        Me.CheckBox87.UseVisualStyleBackColor = true
        '
        'CheckBox88
        '
        Me.CheckBox88.AutoSize = true
        Me.CheckBox88.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox88.Location = New System.Drawing.Point(381, 73)
        Me.CheckBox88.Name = "CheckBox88"
        Me.CheckBox88.Size = New System.Drawing.Size(169, 17)
        Me.CheckBox88.TabIndex = 14
        Me.CheckBox88.Text = "Additions/Deductions Analysis"
        Me.CheckBox88.UseVisualStyleBackColor = true
        '
        'CheckBox89
        '
        Me.CheckBox89.AutoSize = true
        Me.CheckBox89.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox89.Location = New System.Drawing.Point(381, 40)
        Me.CheckBox89.Name = "CheckBox89"
        Me.CheckBox89.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox89.TabIndex = 13
        Me.CheckBox89.Text = "IR Remittance"
        Me.CheckBox89.UseVisualStyleBackColor = true
        '
        'CheckBox90
        '
        Me.CheckBox90.AutoSize = true
        Me.CheckBox90.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox90.Location = New System.Drawing.Point(38, 436)
        Me.CheckBox90.Name = "CheckBox90"
        Me.CheckBox90.Size = New System.Drawing.Size(153, 17)
        Me.CheckBox90.TabIndex = 12
        Me.CheckBox90.Text = "Student Loan Year to Date"
        Me.CheckBox90.UseVisualStyleBackColor = true
        '
        'CheckBox91
        '
        Me.CheckBox91.AutoSize = true
        Me.CheckBox91.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox91.Location = New System.Drawing.Point(38, 337)
        Me.CheckBox91.Name = "CheckBox91"
        Me.CheckBox91.Size = New System.Drawing.Size(131, 17)
        Me.CheckBox91.TabIndex = 9
        Me.CheckBox91.Text = "Statutory Year to Date"
        Me.CheckBox91.UseVisualStyleBackColor = true
        '
        'CheckBox92
        '
        Me.CheckBox92.AutoSize = true
        Me.CheckBox92.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox92.Location = New System.Drawing.Point(38, 304)
        Me.CheckBox92.Name = "CheckBox92"
        Me.CheckBox92.Size = New System.Drawing.Size(159, 17)
        Me.CheckBox92.TabIndex = 8
        Me.CheckBox92.Text = "Employee Absence By Type"
        Me.CheckBox92.UseVisualStyleBackColor = true
        '
        'CheckBox93
        '
        Me.CheckBox93.AutoSize = true
        Me.CheckBox93.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox93.Location = New System.Drawing.Point(38, 271)
        Me.CheckBox93.Name = "CheckBox93"
        Me.CheckBox93.Size = New System.Drawing.Size(158, 17)
        Me.CheckBox93.TabIndex = 7
        Me.CheckBox93.Text = "Employee Absence By Date"
        Me.CheckBox93.UseVisualStyleBackColor = true
        '
        'CheckBox94
        '
        Me.CheckBox94.AutoSize = true
        Me.CheckBox94.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox94.Location = New System.Drawing.Point(38, 238)
        Me.CheckBox94.Name = "CheckBox94"
        Me.CheckBox94.Size = New System.Drawing.Size(143, 17)
        Me.CheckBox94.TabIndex = 6
        Me.CheckBox94.Text = "Employee P11's (Combo)"
        Me.CheckBox94.UseVisualStyleBackColor = true
        '
        'CheckBox95
        '
        Me.CheckBox95.AutoSize = true
        Me.CheckBox95.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox95.Location = New System.Drawing.Point(38, 205)
        Me.CheckBox95.Name = "CheckBox95"
        Me.CheckBox95.Size = New System.Drawing.Size(128, 17)
        Me.CheckBox95.TabIndex = 5
        Me.CheckBox95.Text = "Employee P11's (Tax)"
        Me.CheckBox95.UseVisualStyleBackColor = true
        '
        'CheckBox96
        '
        Me.CheckBox96.AutoSize = true
        Me.CheckBox96.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox96.Location = New System.Drawing.Point(38, 172)
        Me.CheckBox96.Name = "CheckBox96"
        Me.CheckBox96.Size = New System.Drawing.Size(128, 17)
        Me.CheckBox96.TabIndex = 4
        Me.CheckBox96.Text = "Employee P11's (NIC)"
        Me.CheckBox96.UseVisualStyleBackColor = true
        '
        'CheckBox97
        '
        Me.CheckBox97.AutoSize = true
        Me.CheckBox97.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox97.Location = New System.Drawing.Point(38, 139)
        Me.CheckBox97.Name = "CheckBox97"
        Me.CheckBox97.Size = New System.Drawing.Size(188, 17)
        Me.CheckBox97.TabIndex = 3
        Me.CheckBox97.Text = "Employee Decrementing Balances"
        Me.CheckBox97.UseVisualStyleBackColor = true
        '
        'CheckBox98
        '
        Me.CheckBox98.AutoSize = true
        Me.CheckBox98.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox98.Location = New System.Drawing.Point(38, 106)
        Me.CheckBox98.Name = "CheckBox98"
        Me.CheckBox98.Size = New System.Drawing.Size(144, 17)
        Me.CheckBox98.TabIndex = 2
        Me.CheckBox98.Text = "Employee detailed AEO's"
        Me.CheckBox98.UseVisualStyleBackColor = true
        '
        'CheckBox99
        '
        Me.CheckBox99.AutoSize = true
        Me.CheckBox99.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox99.Location = New System.Drawing.Point(38, 73)
        Me.CheckBox99.Name = "CheckBox99"
        Me.CheckBox99.Size = New System.Drawing.Size(105, 17)
        Me.CheckBox99.TabIndex = 1
        Me.CheckBox99.Text = "Calculation Audit"
        Me.CheckBox99.UseVisualStyleBackColor = true
        '
        'CheckBox100
        '
        Me.CheckBox100.AutoSize = true
        Me.CheckBox100.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox100.Location = New System.Drawing.Point(38, 40)
        Me.CheckBox100.Name = "CheckBox100"
        Me.CheckBox100.Size = New System.Drawing.Size(59, 17)
        Me.CheckBox100.TabIndex = 0
        Me.CheckBox100.Text = "Payslip"
        Me.CheckBox100.UseVisualStyleBackColor = true
        '
        'cmdExport
        '
        Me.cmdExport.Location = New System.Drawing.Point(305, 592)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(73, 35)
        Me.cmdExport.TabIndex = 10
        Me.cmdExport.Text = "&Export"
        Me.cmdExport.UseVisualStyleBackColor = true
        '
        'frmAutomatedReports
        '
        Me.AcceptButton = Me.cmdPrint
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(746, 643)
        Me.Controls.Add(Me.cmdExport)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdUndo)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.chkPrintPreview)
        Me.Controls.Add(Me.tabAutomatedReports)
        Me.Controls.Add(Me.cboPayPeriod)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboPayFrequency)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = true
        Me.Name = mstr_MODULE_NAME
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Automated Reports"
        Me.tabAutomatedReports.ResumeLayout(false)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout
        Me.TabPage2.ResumeLayout(false)
        Me.TabPage2.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
End Class
