<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutomatedReportsSetup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboPayFrequency = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabAutomatedReportsSetup = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.chkAEOSummary = New System.Windows.Forms.CheckBox()
        Me.chkAutopayList = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkAbsenceByPayPeriodYTD = New System.Windows.Forms.CheckBox()
        Me.chkPensionDetailsYTD = New System.Windows.Forms.CheckBox()
        Me.chkPensionSummaryYTD = New System.Windows.Forms.CheckBox()
        Me.chkCompanyDivDepLocTotalsYTD = New System.Windows.Forms.CheckBox()
        Me.chkPayrollSummaryYTD = New System.Windows.Forms.CheckBox()
        Me.chkAddDedAnalysisYTD = New System.Windows.Forms.CheckBox()
        Me.chkBACSList = New System.Windows.Forms.CheckBox()
        Me.chkChequeList = New System.Windows.Forms.CheckBox()
        Me.chkEmployeeList = New System.Windows.Forms.CheckBox()
        Me.chkCashReceiptList = New System.Windows.Forms.CheckBox()
        Me.chkCoinAnalysis = New System.Windows.Forms.CheckBox()
        Me.chkAbsenceByPayPeriod = New System.Windows.Forms.CheckBox()
        Me.chkPaymentSummary = New System.Windows.Forms.CheckBox()
        Me.chkPensionDetails = New System.Windows.Forms.CheckBox()
        Me.chkPensionSummary = New System.Windows.Forms.CheckBox()
        Me.chkCompanyDivDepLocTotals = New System.Windows.Forms.CheckBox()
        Me.chkPayrollSummary = New System.Windows.Forms.CheckBox()
        Me.chkAddDedAnalysis = New System.Windows.Forms.CheckBox()
        Me.chkIRRemittance = New System.Windows.Forms.CheckBox()
        Me.chkStudentLoanYeartoDate = New System.Windows.Forms.CheckBox()
        Me.chkNIYeartoDate = New System.Windows.Forms.CheckBox()
        Me.chkTaxYearToDate = New System.Windows.Forms.CheckBox()
        Me.chkStatutoryYearToDate = New System.Windows.Forms.CheckBox()
        Me.chkEmployeeAbsenceByType = New System.Windows.Forms.CheckBox()
        Me.ChkEmployeeAbsenceByDate = New System.Windows.Forms.CheckBox()
        Me.chkEmployeeP11sCombo = New System.Windows.Forms.CheckBox()
        Me.chkEmployeeP11sTax = New System.Windows.Forms.CheckBox()
        Me.chkEmployeeP11sNIC = New System.Windows.Forms.CheckBox()
        Me.chkEmployeeDecrementingBalances = New System.Windows.Forms.CheckBox()
        Me.chkDetailedAEOs = New System.Windows.Forms.CheckBox()
        Me.chkCalculationAudit = New System.Windows.Forms.CheckBox()
        Me.chkPayslip = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chkEmployeeDetailList = New System.Windows.Forms.CheckBox()
        Me.chkEmployeeAddressList = New System.Windows.Forms.CheckBox()
        Me.chkPayslipsSummary = New System.Windows.Forms.CheckBox()
        Me.chkReconciliationReport = New System.Windows.Forms.CheckBox()
        Me.chkPensionYTDSummary = New System.Windows.Forms.CheckBox()
        Me.chkEmployeeCostReport = New System.Windows.Forms.CheckBox()
        Me.chkDepartmentalCostingTotals = New System.Windows.Forms.CheckBox()
        Me.chkDepartmentalCosting = New System.Windows.Forms.CheckBox()
        Me.chkBACSAuthorisation = New System.Windows.Forms.CheckBox()
        Me.chkDetailedHolidayCredits = New System.Windows.Forms.CheckBox()
        Me.chkHolidayCredits = New System.Windows.Forms.CheckBox()
        Me.chkAverageHours = New System.Windows.Forms.CheckBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdUndo = New System.Windows.Forms.Button()
        Me.tabAutomatedReportsSetup.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboPayFrequency
        '
        Me.cboPayFrequency.FormattingEnabled = True
        Me.cboPayFrequency.Location = New System.Drawing.Point(100, 18)
        Me.cboPayFrequency.Name = "cboPayFrequency"
        Me.cboPayFrequency.Size = New System.Drawing.Size(161, 21)
        Me.cboPayFrequency.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Pay Frequency"
        '
        'tabAutomatedReportsSetup
        '
        Me.tabAutomatedReportsSetup.Controls.Add(Me.TabPage1)
        Me.tabAutomatedReportsSetup.Controls.Add(Me.TabPage2)
        Me.tabAutomatedReportsSetup.Location = New System.Drawing.Point(24, 59)
        Me.tabAutomatedReportsSetup.Name = "tabAutomatedReportsSetup"
        Me.tabAutomatedReportsSetup.SelectedIndex = 0
        Me.tabAutomatedReportsSetup.Size = New System.Drawing.Size(703, 526)
        Me.tabAutomatedReportsSetup.TabIndex = 5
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
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chkAEOSummary
        '
        Me.chkAEOSummary.AutoSize = True
        Me.chkAEOSummary.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkAEOSummary.Location = New System.Drawing.Point(443, 468)
        Me.chkAEOSummary.Name = "chkAEOSummary"
        Me.chkAEOSummary.Size = New System.Drawing.Size(94, 17)
        Me.chkAEOSummary.TabIndex = 36
        Me.chkAEOSummary.Text = "AEO Summary"
        Me.chkAEOSummary.UseVisualStyleBackColor = True
        '
        'chkAutopayList
        '
        Me.chkAutopayList.AutoSize = True
        Me.chkAutopayList.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkAutopayList.Location = New System.Drawing.Point(22, 468)
        Me.chkAutopayList.Name = "chkAutopayList"
        Me.chkAutopayList.Size = New System.Drawing.Size(84, 17)
        Me.chkAutopayList.TabIndex = 35
        Me.chkAutopayList.Text = "Autopay List"
        Me.chkAutopayList.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(641, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "YTD"
        '
        'chkAbsenceByPayPeriodYTD
        '
        Me.chkAbsenceByPayPeriodYTD.AutoSize = True
        Me.chkAbsenceByPayPeriodYTD.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkAbsenceByPayPeriodYTD.Location = New System.Drawing.Point(648, 271)
        Me.chkAbsenceByPayPeriodYTD.Name = "chkAbsenceByPayPeriodYTD"
        Me.chkAbsenceByPayPeriodYTD.Size = New System.Drawing.Size(29, 17)
        Me.chkAbsenceByPayPeriodYTD.TabIndex = 33
        Me.chkAbsenceByPayPeriodYTD.Text = " "
        Me.chkAbsenceByPayPeriodYTD.UseVisualStyleBackColor = True
        '
        'chkPensionDetailsYTD
        '
        Me.chkPensionDetailsYTD.AutoSize = True
        Me.chkPensionDetailsYTD.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPensionDetailsYTD.Location = New System.Drawing.Point(648, 205)
        Me.chkPensionDetailsYTD.Name = "chkPensionDetailsYTD"
        Me.chkPensionDetailsYTD.Size = New System.Drawing.Size(29, 17)
        Me.chkPensionDetailsYTD.TabIndex = 31
        Me.chkPensionDetailsYTD.Text = " "
        Me.chkPensionDetailsYTD.UseVisualStyleBackColor = True
        '
        'chkPensionSummaryYTD
        '
        Me.chkPensionSummaryYTD.AutoSize = True
        Me.chkPensionSummaryYTD.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPensionSummaryYTD.Location = New System.Drawing.Point(648, 172)
        Me.chkPensionSummaryYTD.Name = "chkPensionSummaryYTD"
        Me.chkPensionSummaryYTD.Size = New System.Drawing.Size(29, 17)
        Me.chkPensionSummaryYTD.TabIndex = 30
        Me.chkPensionSummaryYTD.Text = " "
        Me.chkPensionSummaryYTD.UseVisualStyleBackColor = True
        '
        'chkCompanyDivDepLocTotalsYTD
        '
        Me.chkCompanyDivDepLocTotalsYTD.AutoSize = True
        Me.chkCompanyDivDepLocTotalsYTD.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkCompanyDivDepLocTotalsYTD.Location = New System.Drawing.Point(648, 139)
        Me.chkCompanyDivDepLocTotalsYTD.Name = "chkCompanyDivDepLocTotalsYTD"
        Me.chkCompanyDivDepLocTotalsYTD.Size = New System.Drawing.Size(29, 17)
        Me.chkCompanyDivDepLocTotalsYTD.TabIndex = 29
        Me.chkCompanyDivDepLocTotalsYTD.Text = " "
        Me.chkCompanyDivDepLocTotalsYTD.UseVisualStyleBackColor = True
        '
        'chkPayrollSummaryYTD
        '
        Me.chkPayrollSummaryYTD.AutoSize = True
        Me.chkPayrollSummaryYTD.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPayrollSummaryYTD.Location = New System.Drawing.Point(648, 106)
        Me.chkPayrollSummaryYTD.Name = "chkPayrollSummaryYTD"
        Me.chkPayrollSummaryYTD.Size = New System.Drawing.Size(29, 17)
        Me.chkPayrollSummaryYTD.TabIndex = 28
        Me.chkPayrollSummaryYTD.Text = " "
        Me.chkPayrollSummaryYTD.UseVisualStyleBackColor = True
        '
        'chkAddDedAnalysisYTD
        '
        Me.chkAddDedAnalysisYTD.AutoSize = True
        Me.chkAddDedAnalysisYTD.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkAddDedAnalysisYTD.Location = New System.Drawing.Point(648, 73)
        Me.chkAddDedAnalysisYTD.Name = "chkAddDedAnalysisYTD"
        Me.chkAddDedAnalysisYTD.Size = New System.Drawing.Size(29, 17)
        Me.chkAddDedAnalysisYTD.TabIndex = 27
        Me.chkAddDedAnalysisYTD.Text = " "
        Me.chkAddDedAnalysisYTD.UseVisualStyleBackColor = True
        '
        'chkBACSList
        '
        Me.chkBACSList.AutoSize = True
        Me.chkBACSList.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkBACSList.Location = New System.Drawing.Point(443, 436)
        Me.chkBACSList.Name = "chkBACSList"
        Me.chkBACSList.Size = New System.Drawing.Size(73, 17)
        Me.chkBACSList.TabIndex = 25
        Me.chkBACSList.Text = "BACS List"
        Me.chkBACSList.UseVisualStyleBackColor = True
        '
        'chkChequeList
        '
        Me.chkChequeList.AutoSize = True
        Me.chkChequeList.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkChequeList.Location = New System.Drawing.Point(443, 403)
        Me.chkChequeList.Name = "chkChequeList"
        Me.chkChequeList.Size = New System.Drawing.Size(82, 17)
        Me.chkChequeList.TabIndex = 24
        Me.chkChequeList.Text = "Cheque List"
        Me.chkChequeList.UseVisualStyleBackColor = True
        '
        'chkEmployeeList
        '
        Me.chkEmployeeList.AutoSize = True
        Me.chkEmployeeList.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkEmployeeList.Location = New System.Drawing.Point(443, 370)
        Me.chkEmployeeList.Name = "chkEmployeeList"
        Me.chkEmployeeList.Size = New System.Drawing.Size(91, 17)
        Me.chkEmployeeList.TabIndex = 23
        Me.chkEmployeeList.Text = "Employee List"
        Me.chkEmployeeList.UseVisualStyleBackColor = True
        '
        'chkCashReceiptList
        '
        Me.chkCashReceiptList.AutoSize = True
        Me.chkCashReceiptList.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkCashReceiptList.Location = New System.Drawing.Point(443, 337)
        Me.chkCashReceiptList.Name = "chkCashReceiptList"
        Me.chkCashReceiptList.Size = New System.Drawing.Size(109, 17)
        Me.chkCashReceiptList.TabIndex = 22
        Me.chkCashReceiptList.Text = "Cash Receipt List"
        Me.chkCashReceiptList.UseVisualStyleBackColor = True
        '
        'chkCoinAnalysis
        '
        Me.chkCoinAnalysis.AutoSize = True
        Me.chkCoinAnalysis.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkCoinAnalysis.Location = New System.Drawing.Point(443, 304)
        Me.chkCoinAnalysis.Name = "chkCoinAnalysis"
        Me.chkCoinAnalysis.Size = New System.Drawing.Size(88, 17)
        Me.chkCoinAnalysis.TabIndex = 21
        Me.chkCoinAnalysis.Text = "Coin Analysis"
        Me.chkCoinAnalysis.UseVisualStyleBackColor = True
        '
        'chkAbsenceByPayPeriod
        '
        Me.chkAbsenceByPayPeriod.AutoSize = True
        Me.chkAbsenceByPayPeriod.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkAbsenceByPayPeriod.Location = New System.Drawing.Point(443, 271)
        Me.chkAbsenceByPayPeriod.Name = "chkAbsenceByPayPeriod"
        Me.chkAbsenceByPayPeriod.Size = New System.Drawing.Size(137, 17)
        Me.chkAbsenceByPayPeriod.TabIndex = 20
        Me.chkAbsenceByPayPeriod.Text = "Absence By Pay Period"
        Me.chkAbsenceByPayPeriod.UseVisualStyleBackColor = True
        '
        'chkPaymentSummary
        '
        Me.chkPaymentSummary.AutoSize = True
        Me.chkPaymentSummary.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPaymentSummary.Location = New System.Drawing.Point(443, 238)
        Me.chkPaymentSummary.Name = "chkPaymentSummary"
        Me.chkPaymentSummary.Size = New System.Drawing.Size(113, 17)
        Me.chkPaymentSummary.TabIndex = 19
        Me.chkPaymentSummary.Text = "Payment Summary"
        Me.chkPaymentSummary.UseVisualStyleBackColor = True
        '
        'chkPensionDetails
        '
        Me.chkPensionDetails.AutoSize = True
        Me.chkPensionDetails.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPensionDetails.Location = New System.Drawing.Point(443, 205)
        Me.chkPensionDetails.Name = "chkPensionDetails"
        Me.chkPensionDetails.Size = New System.Drawing.Size(99, 17)
        Me.chkPensionDetails.TabIndex = 18
        Me.chkPensionDetails.Text = "Pension Details"
        Me.chkPensionDetails.UseVisualStyleBackColor = True
        '
        'chkPensionSummary
        '
        Me.chkPensionSummary.AutoSize = True
        Me.chkPensionSummary.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPensionSummary.Location = New System.Drawing.Point(443, 172)
        Me.chkPensionSummary.Name = "chkPensionSummary"
        Me.chkPensionSummary.Size = New System.Drawing.Size(110, 17)
        Me.chkPensionSummary.TabIndex = 17
        Me.chkPensionSummary.Text = "Pension Summary"
        Me.chkPensionSummary.UseVisualStyleBackColor = True
        '
        'chkCompanyDivDepLocTotals
        '
        Me.chkCompanyDivDepLocTotals.AutoSize = True
        Me.chkCompanyDivDepLocTotals.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkCompanyDivDepLocTotals.Location = New System.Drawing.Point(443, 139)
        Me.chkCompanyDivDepLocTotals.Name = "chkCompanyDivDepLocTotals"
        Me.chkCompanyDivDepLocTotals.Size = New System.Drawing.Size(169, 17)
        Me.chkCompanyDivDepLocTotals.TabIndex = 16
        Me.chkCompanyDivDepLocTotals.Text = "Company Div/Dep/Loc Totals"
        Me.chkCompanyDivDepLocTotals.UseVisualStyleBackColor = True
        '
        'chkPayrollSummary
        '
        Me.chkPayrollSummary.AutoSize = True
        Me.chkPayrollSummary.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPayrollSummary.Location = New System.Drawing.Point(443, 106)
        Me.chkPayrollSummary.Name = "chkPayrollSummary"
        Me.chkPayrollSummary.Size = New System.Drawing.Size(103, 17)
        Me.chkPayrollSummary.TabIndex = 15
        Me.chkPayrollSummary.Text = "Payroll Summary"
        Me.chkPayrollSummary.UseVisualStyleBackColor = True
        '
        'chkAddDedAnalysis
        '
        Me.chkAddDedAnalysis.AutoSize = True
        Me.chkAddDedAnalysis.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkAddDedAnalysis.Location = New System.Drawing.Point(443, 73)
        Me.chkAddDedAnalysis.Name = "chkAddDedAnalysis"
        Me.chkAddDedAnalysis.Size = New System.Drawing.Size(169, 17)
        Me.chkAddDedAnalysis.TabIndex = 14
        Me.chkAddDedAnalysis.Text = "Additions/Deductions Analysis"
        Me.chkAddDedAnalysis.UseVisualStyleBackColor = True
        '
        'chkIRRemittance
        '
        Me.chkIRRemittance.AutoSize = True
        Me.chkIRRemittance.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkIRRemittance.Location = New System.Drawing.Point(443, 40)
        Me.chkIRRemittance.Name = "chkIRRemittance"
        Me.chkIRRemittance.Size = New System.Drawing.Size(94, 17)
        Me.chkIRRemittance.TabIndex = 13
        Me.chkIRRemittance.Text = "IR Remittance"
        Me.chkIRRemittance.UseVisualStyleBackColor = True
        '
        'chkStudentLoanYeartoDate
        '
        Me.chkStudentLoanYeartoDate.AutoSize = True
        Me.chkStudentLoanYeartoDate.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkStudentLoanYeartoDate.Location = New System.Drawing.Point(22, 436)
        Me.chkStudentLoanYeartoDate.Name = "chkStudentLoanYeartoDate"
        Me.chkStudentLoanYeartoDate.Size = New System.Drawing.Size(153, 17)
        Me.chkStudentLoanYeartoDate.TabIndex = 12
        Me.chkStudentLoanYeartoDate.Text = "Student Loan Year to Date"
        Me.chkStudentLoanYeartoDate.UseVisualStyleBackColor = True
        '
        'chkNIYeartoDate
        '
        Me.chkNIYeartoDate.AutoSize = True
        Me.chkNIYeartoDate.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkNIYeartoDate.Location = New System.Drawing.Point(22, 403)
        Me.chkNIYeartoDate.Name = "chkNIYeartoDate"
        Me.chkNIYeartoDate.Size = New System.Drawing.Size(100, 17)
        Me.chkNIYeartoDate.TabIndex = 11
        Me.chkNIYeartoDate.Text = "NI Year to Date"
        Me.chkNIYeartoDate.UseVisualStyleBackColor = True
        '
        'chkTaxYearToDate
        '
        Me.chkTaxYearToDate.AutoSize = True
        Me.chkTaxYearToDate.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkTaxYearToDate.Location = New System.Drawing.Point(22, 370)
        Me.chkTaxYearToDate.Name = "chkTaxYearToDate"
        Me.chkTaxYearToDate.Size = New System.Drawing.Size(107, 17)
        Me.chkTaxYearToDate.TabIndex = 10
        Me.chkTaxYearToDate.Text = "Tax Year to Date"
        Me.chkTaxYearToDate.UseVisualStyleBackColor = True
        '
        'chkStatutoryYearToDate
        '
        Me.chkStatutoryYearToDate.AutoSize = True
        Me.chkStatutoryYearToDate.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkStatutoryYearToDate.Location = New System.Drawing.Point(22, 337)
        Me.chkStatutoryYearToDate.Name = "chkStatutoryYearToDate"
        Me.chkStatutoryYearToDate.Size = New System.Drawing.Size(131, 17)
        Me.chkStatutoryYearToDate.TabIndex = 9
        Me.chkStatutoryYearToDate.Text = "Statutory Year to Date"
        Me.chkStatutoryYearToDate.UseVisualStyleBackColor = True
        '
        'chkEmployeeAbsenceByType
        '
        Me.chkEmployeeAbsenceByType.AutoSize = True
        Me.chkEmployeeAbsenceByType.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkEmployeeAbsenceByType.Location = New System.Drawing.Point(22, 304)
        Me.chkEmployeeAbsenceByType.Name = "chkEmployeeAbsenceByType"
        Me.chkEmployeeAbsenceByType.Size = New System.Drawing.Size(159, 17)
        Me.chkEmployeeAbsenceByType.TabIndex = 8
        Me.chkEmployeeAbsenceByType.Text = "Employee Absence By Type"
        Me.chkEmployeeAbsenceByType.UseVisualStyleBackColor = True
        '
        'ChkEmployeeAbsenceByDate
        '
        Me.ChkEmployeeAbsenceByDate.AutoSize = True
        Me.ChkEmployeeAbsenceByDate.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ChkEmployeeAbsenceByDate.Location = New System.Drawing.Point(22, 271)
        Me.ChkEmployeeAbsenceByDate.Name = "ChkEmployeeAbsenceByDate"
        Me.ChkEmployeeAbsenceByDate.Size = New System.Drawing.Size(158, 17)
        Me.ChkEmployeeAbsenceByDate.TabIndex = 7
        Me.ChkEmployeeAbsenceByDate.Text = "Employee Absence By Date"
        Me.ChkEmployeeAbsenceByDate.UseVisualStyleBackColor = True
        '
        'chkEmployeeP11sCombo
        '
        Me.chkEmployeeP11sCombo.AutoSize = True
        Me.chkEmployeeP11sCombo.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkEmployeeP11sCombo.Location = New System.Drawing.Point(22, 238)
        Me.chkEmployeeP11sCombo.Name = "chkEmployeeP11sCombo"
        Me.chkEmployeeP11sCombo.Size = New System.Drawing.Size(143, 17)
        Me.chkEmployeeP11sCombo.TabIndex = 6
        Me.chkEmployeeP11sCombo.Text = "Employee P11's (Combo)"
        Me.chkEmployeeP11sCombo.UseVisualStyleBackColor = True
        '
        'chkEmployeeP11sTax
        '
        Me.chkEmployeeP11sTax.AutoSize = True
        Me.chkEmployeeP11sTax.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkEmployeeP11sTax.Location = New System.Drawing.Point(22, 205)
        Me.chkEmployeeP11sTax.Name = "chkEmployeeP11sTax"
        Me.chkEmployeeP11sTax.Size = New System.Drawing.Size(128, 17)
        Me.chkEmployeeP11sTax.TabIndex = 5
        Me.chkEmployeeP11sTax.Text = "Employee P11's (Tax)"
        Me.chkEmployeeP11sTax.UseVisualStyleBackColor = True
        '
        'chkEmployeeP11sNIC
        '
        Me.chkEmployeeP11sNIC.AutoSize = True
        Me.chkEmployeeP11sNIC.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkEmployeeP11sNIC.Location = New System.Drawing.Point(22, 172)
        Me.chkEmployeeP11sNIC.Name = "chkEmployeeP11sNIC"
        Me.chkEmployeeP11sNIC.Size = New System.Drawing.Size(128, 17)
        Me.chkEmployeeP11sNIC.TabIndex = 4
        Me.chkEmployeeP11sNIC.Text = "Employee P11's (NIC)"
        Me.chkEmployeeP11sNIC.UseVisualStyleBackColor = True
        '
        'chkEmployeeDecrementingBalances
        '
        Me.chkEmployeeDecrementingBalances.AutoSize = True
        Me.chkEmployeeDecrementingBalances.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkEmployeeDecrementingBalances.Location = New System.Drawing.Point(22, 139)
        Me.chkEmployeeDecrementingBalances.Name = "chkEmployeeDecrementingBalances"
        Me.chkEmployeeDecrementingBalances.Size = New System.Drawing.Size(188, 17)
        Me.chkEmployeeDecrementingBalances.TabIndex = 3
        Me.chkEmployeeDecrementingBalances.Text = "Employee Decrementing Balances"
        Me.chkEmployeeDecrementingBalances.UseVisualStyleBackColor = True
        '
        'chkDetailedAEOs
        '
        Me.chkDetailedAEOs.AutoSize = True
        Me.chkDetailedAEOs.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkDetailedAEOs.Location = New System.Drawing.Point(22, 106)
        Me.chkDetailedAEOs.Name = "chkDetailedAEOs"
        Me.chkDetailedAEOs.Size = New System.Drawing.Size(144, 17)
        Me.chkDetailedAEOs.TabIndex = 2
        Me.chkDetailedAEOs.Text = "Employee detailed AEO's"
        Me.chkDetailedAEOs.UseVisualStyleBackColor = True
        '
        'chkCalculationAudit
        '
        Me.chkCalculationAudit.AutoSize = True
        Me.chkCalculationAudit.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkCalculationAudit.Location = New System.Drawing.Point(22, 73)
        Me.chkCalculationAudit.Name = "chkCalculationAudit"
        Me.chkCalculationAudit.Size = New System.Drawing.Size(105, 17)
        Me.chkCalculationAudit.TabIndex = 1
        Me.chkCalculationAudit.Text = "Calculation Audit"
        Me.chkCalculationAudit.UseVisualStyleBackColor = True
        '
        'chkPayslip
        '
        Me.chkPayslip.AutoSize = True
        Me.chkPayslip.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPayslip.Location = New System.Drawing.Point(22, 40)
        Me.chkPayslip.Name = "chkPayslip"
        Me.chkPayslip.Size = New System.Drawing.Size(59, 17)
        Me.chkPayslip.TabIndex = 0
        Me.chkPayslip.Text = "Payslip"
        Me.chkPayslip.UseVisualStyleBackColor = True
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
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chkEmployeeDetailList
        '
        Me.chkEmployeeDetailList.AutoSize = True
        Me.chkEmployeeDetailList.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkEmployeeDetailList.Location = New System.Drawing.Point(40, 408)
        Me.chkEmployeeDetailList.Name = "chkEmployeeDetailList"
        Me.chkEmployeeDetailList.Size = New System.Drawing.Size(91, 17)
        Me.chkEmployeeDetailList.TabIndex = 23
        Me.chkEmployeeDetailList.Text = "Employee List"
        Me.chkEmployeeDetailList.UseVisualStyleBackColor = True
        '
        'chkEmployeeAddressList
        '
        Me.chkEmployeeAddressList.AutoSize = True
        Me.chkEmployeeAddressList.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkEmployeeAddressList.Location = New System.Drawing.Point(40, 375)
        Me.chkEmployeeAddressList.Name = "chkEmployeeAddressList"
        Me.chkEmployeeAddressList.Size = New System.Drawing.Size(132, 17)
        Me.chkEmployeeAddressList.TabIndex = 22
        Me.chkEmployeeAddressList.Text = "Employee Address List"
        Me.chkEmployeeAddressList.UseVisualStyleBackColor = True
        '
        'chkPayslipsSummary
        '
        Me.chkPayslipsSummary.AutoSize = True
        Me.chkPayslipsSummary.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPayslipsSummary.Location = New System.Drawing.Point(40, 342)
        Me.chkPayslipsSummary.Name = "chkPayslipsSummary"
        Me.chkPayslipsSummary.Size = New System.Drawing.Size(105, 17)
        Me.chkPayslipsSummary.TabIndex = 21
        Me.chkPayslipsSummary.Text = "Payslip Summary"
        Me.chkPayslipsSummary.UseVisualStyleBackColor = True
        '
        'chkReconciliationReport
        '
        Me.chkReconciliationReport.AutoSize = True
        Me.chkReconciliationReport.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkReconciliationReport.Location = New System.Drawing.Point(40, 309)
        Me.chkReconciliationReport.Name = "chkReconciliationReport"
        Me.chkReconciliationReport.Size = New System.Drawing.Size(130, 17)
        Me.chkReconciliationReport.TabIndex = 20
        Me.chkReconciliationReport.Text = "Reconcilliation Report"
        Me.chkReconciliationReport.UseVisualStyleBackColor = True
        '
        'chkPensionYTDSummary
        '
        Me.chkPensionYTDSummary.AutoSize = True
        Me.chkPensionYTDSummary.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPensionYTDSummary.Location = New System.Drawing.Point(40, 276)
        Me.chkPensionYTDSummary.Name = "chkPensionYTDSummary"
        Me.chkPensionYTDSummary.Size = New System.Drawing.Size(135, 17)
        Me.chkPensionYTDSummary.TabIndex = 19
        Me.chkPensionYTDSummary.Text = "Pension YTD Summary"
        Me.chkPensionYTDSummary.UseVisualStyleBackColor = True
        '
        'chkEmployeeCostReport
        '
        Me.chkEmployeeCostReport.AutoSize = True
        Me.chkEmployeeCostReport.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkEmployeeCostReport.Location = New System.Drawing.Point(40, 243)
        Me.chkEmployeeCostReport.Name = "chkEmployeeCostReport"
        Me.chkEmployeeCostReport.Size = New System.Drawing.Size(131, 17)
        Me.chkEmployeeCostReport.TabIndex = 18
        Me.chkEmployeeCostReport.Text = "Employee Cost Report"
        Me.chkEmployeeCostReport.UseVisualStyleBackColor = True
        '
        'chkDepartmentalCostingTotals
        '
        Me.chkDepartmentalCostingTotals.AutoSize = True
        Me.chkDepartmentalCostingTotals.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkDepartmentalCostingTotals.Location = New System.Drawing.Point(40, 210)
        Me.chkDepartmentalCostingTotals.Name = "chkDepartmentalCostingTotals"
        Me.chkDepartmentalCostingTotals.Size = New System.Drawing.Size(159, 17)
        Me.chkDepartmentalCostingTotals.TabIndex = 17
        Me.chkDepartmentalCostingTotals.Text = "Departmental Costing Totals"
        Me.chkDepartmentalCostingTotals.UseVisualStyleBackColor = True
        '
        'chkDepartmentalCosting
        '
        Me.chkDepartmentalCosting.AutoSize = True
        Me.chkDepartmentalCosting.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkDepartmentalCosting.Location = New System.Drawing.Point(40, 177)
        Me.chkDepartmentalCosting.Name = "chkDepartmentalCosting"
        Me.chkDepartmentalCosting.Size = New System.Drawing.Size(127, 17)
        Me.chkDepartmentalCosting.TabIndex = 16
        Me.chkDepartmentalCosting.Text = "Departmental Costing"
        Me.chkDepartmentalCosting.UseVisualStyleBackColor = True
        '
        'chkBACSAuthorisation
        '
        Me.chkBACSAuthorisation.AutoSize = True
        Me.chkBACSAuthorisation.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkBACSAuthorisation.Location = New System.Drawing.Point(40, 144)
        Me.chkBACSAuthorisation.Name = "chkBACSAuthorisation"
        Me.chkBACSAuthorisation.Size = New System.Drawing.Size(118, 17)
        Me.chkBACSAuthorisation.TabIndex = 15
        Me.chkBACSAuthorisation.Text = "BACS Authorisation"
        Me.chkBACSAuthorisation.UseVisualStyleBackColor = True
        '
        'chkDetailedHolidayCredits
        '
        Me.chkDetailedHolidayCredits.AutoSize = True
        Me.chkDetailedHolidayCredits.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkDetailedHolidayCredits.Location = New System.Drawing.Point(40, 111)
        Me.chkDetailedHolidayCredits.Name = "chkDetailedHolidayCredits"
        Me.chkDetailedHolidayCredits.Size = New System.Drawing.Size(138, 17)
        Me.chkDetailedHolidayCredits.TabIndex = 14
        Me.chkDetailedHolidayCredits.Text = "Detailed Holiday Credits"
        Me.chkDetailedHolidayCredits.UseVisualStyleBackColor = True
        '
        'chkHolidayCredits
        '
        Me.chkHolidayCredits.AutoSize = True
        Me.chkHolidayCredits.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkHolidayCredits.Location = New System.Drawing.Point(40, 78)
        Me.chkHolidayCredits.Name = "chkHolidayCredits"
        Me.chkHolidayCredits.Size = New System.Drawing.Size(95, 17)
        Me.chkHolidayCredits.TabIndex = 13
        Me.chkHolidayCredits.Text = "Holiday credits"
        Me.chkHolidayCredits.UseVisualStyleBackColor = True
        '
        'chkAverageHours
        '
        Me.chkAverageHours.AutoSize = True
        Me.chkAverageHours.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkAverageHours.Location = New System.Drawing.Point(40, 45)
        Me.chkAverageHours.Name = "chkAverageHours"
        Me.chkAverageHours.Size = New System.Drawing.Size(97, 17)
        Me.chkAverageHours.TabIndex = 12
        Me.chkAverageHours.Text = "Average Hours"
        Me.chkAverageHours.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(650, 593)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(73, 35)
        Me.cmdClose.TabIndex = 12
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(571, 593)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(73, 35)
        Me.cmdSave.TabIndex = 11
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdUndo
        '
        Me.cmdUndo.Location = New System.Drawing.Point(492, 593)
        Me.cmdUndo.Name = "cmdUndo"
        Me.cmdUndo.Size = New System.Drawing.Size(73, 35)
        Me.cmdUndo.TabIndex = 10
        Me.cmdUndo.Text = "&Undo"
        Me.cmdUndo.UseVisualStyleBackColor = True
        '
        'frmAutomatedReportsSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(746, 643)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdUndo)
        Me.Controls.Add(Me.tabAutomatedReportsSetup)
        Me.Controls.Add(Me.cboPayFrequency)
        Me.Controls.Add(Me.Label1)
        Me.Name = mstr_MODULE_NAME
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Automated Reports Setup"
        Me.tabAutomatedReportsSetup.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboPayFrequency As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tabAutomatedReportsSetup As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents chkAEOSummary As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutopayList As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkAbsenceByPayPeriodYTD As System.Windows.Forms.CheckBox
    Friend WithEvents chkPensionDetailsYTD As System.Windows.Forms.CheckBox
    Friend WithEvents chkPensionSummaryYTD As System.Windows.Forms.CheckBox
    Friend WithEvents chkCompanyDivDepLocTotalsYTD As System.Windows.Forms.CheckBox
    Friend WithEvents chkPayrollSummaryYTD As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddDedAnalysisYTD As System.Windows.Forms.CheckBox
    Friend WithEvents chkBACSList As System.Windows.Forms.CheckBox
    Friend WithEvents chkChequeList As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmployeeList As System.Windows.Forms.CheckBox
    Friend WithEvents chkCashReceiptList As System.Windows.Forms.CheckBox
    Friend WithEvents chkCoinAnalysis As System.Windows.Forms.CheckBox
    Friend WithEvents chkAbsenceByPayPeriod As System.Windows.Forms.CheckBox
    Friend WithEvents chkPaymentSummary As System.Windows.Forms.CheckBox
    Friend WithEvents chkPensionDetails As System.Windows.Forms.CheckBox
    Friend WithEvents chkPensionSummary As System.Windows.Forms.CheckBox
    Friend WithEvents chkCompanyDivDepLocTotals As System.Windows.Forms.CheckBox
    Friend WithEvents chkPayrollSummary As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddDedAnalysis As System.Windows.Forms.CheckBox
    Friend WithEvents chkIRRemittance As System.Windows.Forms.CheckBox
    Friend WithEvents chkStudentLoanYeartoDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkNIYeartoDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkTaxYearToDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatutoryYearToDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmployeeAbsenceByType As System.Windows.Forms.CheckBox
    Friend WithEvents ChkEmployeeAbsenceByDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmployeeP11sCombo As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmployeeP11sTax As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmployeeP11sNIC As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmployeeDecrementingBalances As System.Windows.Forms.CheckBox
    Friend WithEvents chkDetailedAEOs As System.Windows.Forms.CheckBox
    Friend WithEvents chkCalculationAudit As System.Windows.Forms.CheckBox
    Friend WithEvents chkPayslip As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents chkEmployeeDetailList As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmployeeAddressList As System.Windows.Forms.CheckBox
    Friend WithEvents chkPayslipsSummary As System.Windows.Forms.CheckBox
    Friend WithEvents chkReconciliationReport As System.Windows.Forms.CheckBox
    Friend WithEvents chkPensionYTDSummary As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmployeeCostReport As System.Windows.Forms.CheckBox
    Friend WithEvents chkDepartmentalCostingTotals As System.Windows.Forms.CheckBox
    Friend WithEvents chkDepartmentalCosting As System.Windows.Forms.CheckBox
    Friend WithEvents chkBACSAuthorisation As System.Windows.Forms.CheckBox
    Friend WithEvents chkDetailedHolidayCredits As System.Windows.Forms.CheckBox
    Friend WithEvents chkHolidayCredits As System.Windows.Forms.CheckBox
    Friend WithEvents chkAverageHours As System.Windows.Forms.CheckBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdUndo As System.Windows.Forms.Button
End Class
