Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSaveNext = New System.Windows.Forms.Button()
        Me.cmdClearSearch = New System.Windows.Forms.Button()
        Me.cmdPayAfterLeave = New System.Windows.Forms.Button()
        Me.fraCalculations = New System.Windows.Forms.GroupBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdViewNote = New System.Windows.Forms.Button()
        Me.cmdMultiPeriod = New System.Windows.Forms.Button()
        Me.cmdCalculate = New System.Windows.Forms.Button()
        Me.cmdReset = New System.Windows.Forms.Button()
        Me.fraNIC = New System.Windows.Forms.GroupBox()
        Me.cmdNIRefund = New System.Windows.Forms.Button()
        Me.mecDirectorStartDate = New System.Windows.Forms.MaskedTextBox()
        Me.chkDirector = New System.Windows.Forms.CheckBox()
        Me.chkNIHoliday = New System.Windows.Forms.CheckBox()
        Me.cmdBFNIC = New System.Windows.Forms.Button()
        Me.cboNICCode = New System.Windows.Forms.ComboBox()
        Me._lblFormLabel_23 = New System.Windows.Forms.Label()
        Me.lblNIHoliday = New System.Windows.Forms.Label()
        Me._lblFormLabel_19 = New System.Windows.Forms.Label()
        Me._lblFormLabel_18 = New System.Windows.Forms.Label()
        Me.fraBFPayAndTax = New System.Windows.Forms.GroupBox()
        Me.fraThisEmployment = New System.Windows.Forms.GroupBox()
        Me.txtThisEmpTaxPaid = New System.Windows.Forms.TextBox()
        Me.txtThisEmpTaxableGross = New System.Windows.Forms.TextBox()
        Me.lblThisEmpTaxGrs = New System.Windows.Forms.Label()
        Me._lblFormLabel_17 = New System.Windows.Forms.Label()
        Me.fraP45 = New System.Windows.Forms.GroupBox()
        Me.txtP45TaxPaid = New System.Windows.Forms.TextBox()
        Me.txtP45TaxableGross = New System.Windows.Forms.TextBox()
        Me.lblP45TaxGrs = New System.Windows.Forms.Label()
        Me._lblFormLabel_15 = New System.Windows.Forms.Label()
        Me.fraTax = New System.Windows.Forms.GroupBox()
        Me.mecPayslipDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtPayAtWM = New System.Windows.Forms.TextBox()
        Me.chkPayRebate = New System.Windows.Forms.CheckBox()
        Me.txtPayWeeks = New System.Windows.Forms.TextBox()
        Me.txtTaxAtWM = New System.Windows.Forms.TextBox()
        Me.chkW1M1 = New System.Windows.Forms.CheckBox()
        Me.txtTaxCode = New System.Windows.Forms.TextBox()
        Me.lblPayatWM = New System.Windows.Forms.Label()
        Me.lblW1M1 = New System.Windows.Forms.Label()
        Me._lblFormLabel_20 = New System.Windows.Forms.Label()
        Me.lblPayWeeks = New System.Windows.Forms.Label()
        Me.lblTaxAtWM = New System.Windows.Forms.Label()
        Me._lblFormLabel_11 = New System.Windows.Forms.Label()
        Me.fraAddsDeds = New System.Windows.Forms.GroupBox()
        Me.lblFP = New System.Windows.Forms.Label()
        Me.cmdRestoreAddsDeds = New System.Windows.Forms.Button()
        Me.cmdChangeAddsDeds = New System.Windows.Forms.Button()
        Me.txtBasicPay = New System.Windows.Forms.TextBox()
        Me.txtBasicRate = New System.Windows.Forms.TextBox()
        Me.txtBasicHours = New System.Windows.Forms.TextBox()
        Me.lblBasicPay = New System.Windows.Forms.Label()
        Me.lblStudentLoan = New System.Windows.Forms.Label()
        Me.lblTaxCredit = New System.Windows.Forms.Label()
        Me._lblFormLabel_7 = New System.Windows.Forms.Label()
        Me.lblDeductions = New System.Windows.Forms.Label()
        Me.lblAdditions = New System.Windows.Forms.Label()
        Me._lblFormLabel_10 = New System.Windows.Forms.Label()
        Me._lblFormLabel_9 = New System.Windows.Forms.Label()
        Me._lblFormLabel_6 = New System.Windows.Forms.Label()
        Me.fraP45Check = New System.Windows.Forms.GroupBox()
        Me.cmdPrintP45 = New System.Windows.Forms.Button()
        Me.cmdP45Calculate = New System.Windows.Forms.Button()
        Me.cmdP45Next = New System.Windows.Forms.Button()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.txtP45CheckTaxPaid = New System.Windows.Forms.TextBox()
        Me.txtP45CheckTaxableGross = New System.Windows.Forms.TextBox()
        Me._lblFormLabel_22 = New System.Windows.Forms.Label()
        Me._lblFormLabel_21 = New System.Windows.Forms.Label()
        Me.lblP45CheckCalculated = New System.Windows.Forms.Label()
        Me._lblFormLabel_24 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.chkP45CheckUsePreBudgetTaxRates = New System.Windows.Forms.CheckBox()
        Me.txtP45CheckTaxWM = New System.Windows.Forms.TextBox()
        Me.txtP45CheckTaxCode = New System.Windows.Forms.TextBox()
        Me.lblP45CheckTaxWM = New System.Windows.Forms.Label()
        Me._lblFormLabel_12 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdQPay = New System.Windows.Forms.Button()
        Me.cmdCyneTec = New System.Windows.Forms.Button()
        Me.fraResults = New System.Windows.Forms.GroupBox()
        Me.fraReports = New System.Windows.Forms.GroupBox()
        Me.optCalcAudit = New System.Windows.Forms.RadioButton()
        Me.OptPayslip = New System.Windows.Forms.RadioButton()
        Me.txtTargetNetPay = New System.Windows.Forms.TextBox()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdMoreInfo = New System.Windows.Forms.Button()
        Me.lblTaxCredits = New System.Windows.Forms.Label()
        Me.lblResultsTaxCredits = New System.Windows.Forms.Label()
        Me._lblFormLabel_4 = New System.Windows.Forms.Label()
        Me.lblTargetNetPay = New System.Windows.Forms.Label()
        Me.lblResultsNetPay = New System.Windows.Forms.Label()
        Me.lblResultsTax = New System.Windows.Forms.Label()
        Me.lblResultsNIC = New System.Windows.Forms.Label()
        Me.lblResultsDeductions = New System.Windows.Forms.Label()
        Me._lblFormLabel_3 = New System.Windows.Forms.Label()
        Me._lblFormLabel_2 = New System.Windows.Forms.Label()
        Me._lblFormLabel_1 = New System.Windows.Forms.Label()
        Me._lblFormLabel_0 = New System.Windows.Forms.Label()
        Me.lblResultsGrossPay = New System.Windows.Forms.Label()
        Me.cmdCarryForward = New System.Windows.Forms.Button()
        Me.fraTreeView = New System.Windows.Forms.GroupBox()
        Me.tvwCompany = New System.Windows.Forms.TreeView()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblRecordsRemaining = New System.Windows.Forms.Label()
        Me.fraSelection = New System.Windows.Forms.GroupBox()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.cmdNewEmployee = New System.Windows.Forms.Button()
        Me.cboCompany = New System.Windows.Forms.ComboBox()
        Me.cboSearchField = New System.Windows.Forms.ComboBox()
        Me.cboSearchComparison = New System.Windows.Forms.ComboBox()
        Me.txtSearchString = New System.Windows.Forms.TextBox()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.cmdDisplayOptions = New System.Windows.Forms.Button()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.lblModeDescription = New System.Windows.Forms.Label()
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.ilsTreeView = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdRTI = New System.Windows.Forms.Button()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.fraReprocess = New System.Windows.Forms.GroupBox()
        Me.chkChargable = New System.Windows.Forms.CheckBox()
        Me.rbBureauAdministrationError = New System.Windows.Forms.RadioButton()
        Me.rbCustomerError = New System.Windows.Forms.RadioButton()
        Me.lblTestMode = New System.Windows.Forms.Label()
        Me.fraCalculations.SuspendLayout()
        Me.fraNIC.SuspendLayout()
        Me.fraBFPayAndTax.SuspendLayout()
        Me.fraThisEmployment.SuspendLayout()
        Me.fraP45.SuspendLayout()
        Me.fraTax.SuspendLayout()
        Me.fraAddsDeds.SuspendLayout()
        Me.fraP45Check.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.fraResults.SuspendLayout()
        Me.fraReports.SuspendLayout()
        Me.fraTreeView.SuspendLayout()
        Me.fraSelection.SuspendLayout()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraReprocess.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSaveNext
        '
        Me.cmdSaveNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveNext.Location = New System.Drawing.Point(62, 412)
        Me.cmdSaveNext.Name = "cmdSaveNext"
        Me.cmdSaveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveNext.Size = New System.Drawing.Size(65, 29)
        Me.cmdSaveNext.TabIndex = 45
        Me.cmdSaveNext.Text = "Sa&ve Next"
        Me.ToolTip1.SetToolTip(Me.cmdSaveNext, "Open and pay the next closed employee")
        Me.cmdSaveNext.UseVisualStyleBackColor = False
        '
        'cmdClearSearch
        '
        Me.cmdClearSearch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClearSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClearSearch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClearSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearSearch.Location = New System.Drawing.Point(943, mint_RTI_ON)
        Me.cmdClearSearch.Name = "cmdClearSearch"
        Me.cmdClearSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClearSearch.Size = New System.Drawing.Size(41, 25)
        Me.cmdClearSearch.TabIndex = 105
        Me.cmdClearSearch.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.cmdClearSearch, "Clear Search ")
        Me.cmdClearSearch.UseVisualStyleBackColor = False
        Me.cmdClearSearch.Visible = False
        '
        'cmdPayAfterLeave
        '
        Me.cmdPayAfterLeave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPayAfterLeave.CausesValidation = False
        Me.cmdPayAfterLeave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPayAfterLeave.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPayAfterLeave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPayAfterLeave.Location = New System.Drawing.Point(189, 414)
        Me.cmdPayAfterLeave.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.cmdPayAfterLeave.Name = "cmdPayAfterLeave"
        Me.cmdPayAfterLeave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPayAfterLeave.Size = New System.Drawing.Size(74, 29)
        Me.cmdPayAfterLeave.TabIndex = 118
        Me.cmdPayAfterLeave.Text = "&Final Pay"
        Me.ToolTip1.SetToolTip(Me.cmdPayAfterLeave, "Payment After Leaving")
        Me.cmdPayAfterLeave.UseVisualStyleBackColor = False
        '
        'fraCalculations
        '
        Me.fraCalculations.BackColor = System.Drawing.SystemColors.Control
        Me.fraCalculations.Controls.Add(Me.cmdCancel)
        Me.fraCalculations.Controls.Add(Me.cmdPayAfterLeave)
        Me.fraCalculations.Controls.Add(Me.cmdViewNote)
        Me.fraCalculations.Controls.Add(Me.cmdMultiPeriod)
        Me.fraCalculations.Controls.Add(Me.cmdCalculate)
        Me.fraCalculations.Controls.Add(Me.cmdReset)
        Me.fraCalculations.Controls.Add(Me.fraNIC)
        Me.fraCalculations.Controls.Add(Me.fraBFPayAndTax)
        Me.fraCalculations.Controls.Add(Me.fraTax)
        Me.fraCalculations.Controls.Add(Me.fraAddsDeds)
        Me.fraCalculations.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCalculations.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCalculations.Location = New System.Drawing.Point(448, 40)
        Me.fraCalculations.Name = "fraCalculations"
        Me.fraCalculations.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCalculations.Size = New System.Drawing.Size(361, 451)
        Me.fraCalculations.TabIndex = 51
        Me.fraCalculations.TabStop = False
        Me.fraCalculations.Text = " Calculations "
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.CausesValidation = False
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(188, 414)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(75, 29)
        Me.cmdCancel.TabIndex = 32
        Me.cmdCancel.Text = "Ca&ncel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdViewNote
        '
        Me.cmdViewNote.BackColor = System.Drawing.SystemColors.Control
        Me.cmdViewNote.CausesValidation = False
        Me.cmdViewNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdViewNote.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdViewNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdViewNote.Location = New System.Drawing.Point(7, 414)
        Me.cmdViewNote.Name = "cmdViewNote"
        Me.cmdViewNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdViewNote.Size = New System.Drawing.Size(75, 29)
        Me.cmdViewNote.TabIndex = 117
        Me.cmdViewNote.Text = "&View Notes"
        Me.cmdViewNote.UseVisualStyleBackColor = False
        '
        'cmdMultiPeriod
        '
        Me.cmdMultiPeriod.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMultiPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMultiPeriod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMultiPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMultiPeriod.Location = New System.Drawing.Point(99, 414)
        Me.cmdMultiPeriod.Name = "cmdMultiPeriod"
        Me.cmdMultiPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMultiPeriod.Size = New System.Drawing.Size(75, 29)
        Me.cmdMultiPeriod.TabIndex = 31
        Me.cmdMultiPeriod.Text = "&Multi-Period"
        Me.cmdMultiPeriod.UseVisualStyleBackColor = False
        '
        'cmdCalculate
        '
        Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalculate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalculate.Location = New System.Drawing.Point(276, 414)
        Me.cmdCalculate.Name = "cmdCalculate"
        Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCalculate.Size = New System.Drawing.Size(75, 29)
        Me.cmdCalculate.TabIndex = 33
        Me.cmdCalculate.Text = "C&alculate"
        Me.cmdCalculate.UseVisualStyleBackColor = False
        '
        'cmdReset
        '
        Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReset.CausesValidation = False
        Me.cmdReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReset.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReset.Location = New System.Drawing.Point(8, 414)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReset.Size = New System.Drawing.Size(75, 29)
        Me.cmdReset.TabIndex = 30
        Me.cmdReset.Text = "&Reset"
        Me.cmdReset.UseVisualStyleBackColor = False
        '
        'fraNIC
        '
        Me.fraNIC.BackColor = System.Drawing.SystemColors.Control
        Me.fraNIC.Controls.Add(Me.cmdNIRefund)
        Me.fraNIC.Controls.Add(Me.mecDirectorStartDate)
        Me.fraNIC.Controls.Add(Me.chkDirector)
        Me.fraNIC.Controls.Add(Me.chkNIHoliday)
        Me.fraNIC.Controls.Add(Me.cmdBFNIC)
        Me.fraNIC.Controls.Add(Me.cboNICCode)
        Me.fraNIC.Controls.Add(Me._lblFormLabel_23)
        Me.fraNIC.Controls.Add(Me.lblNIHoliday)
        Me.fraNIC.Controls.Add(Me._lblFormLabel_19)
        Me.fraNIC.Controls.Add(Me._lblFormLabel_18)
        Me.fraNIC.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraNIC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNIC.Location = New System.Drawing.Point(208, 144)
        Me.fraNIC.Name = "fraNIC"
        Me.fraNIC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNIC.Size = New System.Drawing.Size(143, 113)
        Me.fraNIC.TabIndex = 60
        Me.fraNIC.TabStop = False
        Me.fraNIC.Text = "NIC"
        '
        'cmdNIRefund
        '
        Me.cmdNIRefund.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNIRefund.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNIRefund.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNIRefund.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNIRefund.Location = New System.Drawing.Point(64, 13)
        Me.cmdNIRefund.Name = "cmdNIRefund"
        Me.cmdNIRefund.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNIRefund.Size = New System.Drawing.Size(73, 25)
        Me.cmdNIRefund.TabIndex = 22
        Me.cmdNIRefund.Text = "&NIC Refund"
        Me.cmdNIRefund.UseVisualStyleBackColor = False
        '
        'mecDirectorStartDate
        '
        Me.mecDirectorStartDate.AllowPromptAsInput = False
        Me.mecDirectorStartDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecDirectorStartDate.Location = New System.Drawing.Point(48, 88)
        Me.mecDirectorStartDate.Mask = mstr_DATE_MASK
        Me.mecDirectorStartDate.Name = "mecDirectorStartDate"
        Me.mecDirectorStartDate.Size = New System.Drawing.Size(75, 20)
        Me.mecDirectorStartDate.TabIndex = 25
        '
        'chkDirector
        '
        Me.chkDirector.BackColor = System.Drawing.SystemColors.Control
        Me.chkDirector.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDirector.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDirector.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDirector.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDirector.Location = New System.Drawing.Point(16, 88)
        Me.chkDirector.Name = "chkDirector"
        Me.chkDirector.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDirector.Size = New System.Drawing.Size(17, 17)
        Me.chkDirector.TabIndex = 24
        Me.chkDirector.UseVisualStyleBackColor = False
        '
        'chkNIHoliday
        '
        Me.chkNIHoliday.BackColor = System.Drawing.SystemColors.Control
        Me.chkNIHoliday.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNIHoliday.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNIHoliday.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNIHoliday.Location = New System.Drawing.Point(124, mint_RTI_UNPAID)
        Me.chkNIHoliday.Name = "chkNIHoliday"
        Me.chkNIHoliday.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNIHoliday.Size = New System.Drawing.Size(17, 19)
        Me.chkNIHoliday.TabIndex = 47
        Me.chkNIHoliday.UseVisualStyleBackColor = False
        Me.chkNIHoliday.Visible = False
        '
        'cmdBFNIC
        '
        Me.cmdBFNIC.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBFNIC.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBFNIC.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBFNIC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBFNIC.Location = New System.Drawing.Point(64, 39)
        Me.cmdBFNIC.Name = "cmdBFNIC"
        Me.cmdBFNIC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBFNIC.Size = New System.Drawing.Size(73, 25)
        Me.cmdBFNIC.TabIndex = 23
        Me.cmdBFNIC.Text = "&B/F NIC"
        Me.cmdBFNIC.UseVisualStyleBackColor = False
        '
        'cboNICCode
        '
        Me.cboNICCode.BackColor = System.Drawing.SystemColors.Window
        Me.cboNICCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNICCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNICCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNICCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboNICCode.Location = New System.Drawing.Point(8, 32)
        Me.cboNICCode.MaxDropDownItems = mint_RTI_UNPAID
        Me.cboNICCode.Name = "cboNICCode"
        Me.cboNICCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNICCode.Size = New System.Drawing.Size(41, 22)
        Me.cboNICCode.TabIndex = 21
        '
        '_lblFormLabel_23
        '
        Me._lblFormLabel_23.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_23, CType(23, Short))
        Me._lblFormLabel_23.Location = New System.Drawing.Point(2, 72)
        Me._lblFormLabel_23.Name = "_lblFormLabel_23"
        Me._lblFormLabel_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_23.Size = New System.Drawing.Size(51, 17)
        Me._lblFormLabel_23.TabIndex = 76
        Me._lblFormLabel_23.Text = "Director?"
        '
        'lblNIHoliday
        '
        Me.lblNIHoliday.BackColor = System.Drawing.SystemColors.Control
        Me.lblNIHoliday.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNIHoliday.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNIHoliday.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNIHoliday.Location = New System.Drawing.Point(64, 16)
        Me.lblNIHoliday.Name = "lblNIHoliday"
        Me.lblNIHoliday.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNIHoliday.Size = New System.Drawing.Size(67, 17)
        Me.lblNIHoliday.TabIndex = 74
        Me.lblNIHoliday.Text = "NIC &Holiday"
        Me.lblNIHoliday.Visible = False
        '
        '_lblFormLabel_19
        '
        Me._lblFormLabel_19.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_19, CType(19, Short))
        Me._lblFormLabel_19.Location = New System.Drawing.Point(56, 72)
        Me._lblFormLabel_19.Name = "_lblFormLabel_19"
        Me._lblFormLabel_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_19.Size = New System.Drawing.Size(55, 13)
        Me._lblFormLabel_19.TabIndex = 72
        Me._lblFormLabel_19.Text = "Start Date"
        '
        '_lblFormLabel_18
        '
        Me._lblFormLabel_18.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_18, CType(18, Short))
        Me._lblFormLabel_18.Location = New System.Drawing.Point(8, 15)
        Me._lblFormLabel_18.Name = "_lblFormLabel_18"
        Me._lblFormLabel_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_18.Size = New System.Drawing.Size(65, 17)
        Me._lblFormLabel_18.TabIndex = 71
        Me._lblFormLabel_18.Text = "NIC Code"
        '
        'fraBFPayAndTax
        '
        Me.fraBFPayAndTax.BackColor = System.Drawing.SystemColors.Control
        Me.fraBFPayAndTax.Controls.Add(Me.fraThisEmployment)
        Me.fraBFPayAndTax.Controls.Add(Me.fraP45)
        Me.fraBFPayAndTax.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBFPayAndTax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBFPayAndTax.Location = New System.Drawing.Point(8, 262)
        Me.fraBFPayAndTax.Name = "fraBFPayAndTax"
        Me.fraBFPayAndTax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBFPayAndTax.Size = New System.Drawing.Size(343, 145)
        Me.fraBFPayAndTax.TabIndex = 59
        Me.fraBFPayAndTax.TabStop = False
        Me.fraBFPayAndTax.Text = "B/F Pay and Tax"
        '
        'fraThisEmployment
        '
        Me.fraThisEmployment.BackColor = System.Drawing.SystemColors.Control
        Me.fraThisEmployment.Controls.Add(Me.txtThisEmpTaxPaid)
        Me.fraThisEmployment.Controls.Add(Me.txtThisEmpTaxableGross)
        Me.fraThisEmployment.Controls.Add(Me.lblThisEmpTaxGrs)
        Me.fraThisEmployment.Controls.Add(Me._lblFormLabel_17)
        Me.fraThisEmployment.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraThisEmployment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraThisEmployment.Location = New System.Drawing.Point(8, 80)
        Me.fraThisEmployment.Name = "fraThisEmployment"
        Me.fraThisEmployment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraThisEmployment.Size = New System.Drawing.Size(321, 57)
        Me.fraThisEmployment.TabIndex = 68
        Me.fraThisEmployment.TabStop = False
        Me.fraThisEmployment.Text = "This Employment"
        '
        'txtThisEmpTaxPaid
        '
        Me.txtThisEmpTaxPaid.AcceptsReturn = True
        Me.txtThisEmpTaxPaid.BackColor = System.Drawing.SystemColors.Window
        Me.txtThisEmpTaxPaid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtThisEmpTaxPaid.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtThisEmpTaxPaid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtThisEmpTaxPaid.Location = New System.Drawing.Point(170, 32)
        Me.txtThisEmpTaxPaid.MaxLength = 20
        Me.txtThisEmpTaxPaid.Name = "txtThisEmpTaxPaid"
        Me.txtThisEmpTaxPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtThisEmpTaxPaid.Size = New System.Drawing.Size(137, 20)
        Me.txtThisEmpTaxPaid.TabIndex = 29
        Me.txtThisEmpTaxPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtThisEmpTaxableGross
        '
        Me.txtThisEmpTaxableGross.AcceptsReturn = True
        Me.txtThisEmpTaxableGross.BackColor = System.Drawing.SystemColors.Window
        Me.txtThisEmpTaxableGross.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtThisEmpTaxableGross.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtThisEmpTaxableGross.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtThisEmpTaxableGross.Location = New System.Drawing.Point(mint_RTI_UNPAID, 32)
        Me.txtThisEmpTaxableGross.MaxLength = 20
        Me.txtThisEmpTaxableGross.Name = "txtThisEmpTaxableGross"
        Me.txtThisEmpTaxableGross.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtThisEmpTaxableGross.Size = New System.Drawing.Size(137, 20)
        Me.txtThisEmpTaxableGross.TabIndex = 28
        Me.txtThisEmpTaxableGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblThisEmpTaxGrs
        '
        Me.lblThisEmpTaxGrs.BackColor = System.Drawing.SystemColors.Control
        Me.lblThisEmpTaxGrs.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblThisEmpTaxGrs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThisEmpTaxGrs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblThisEmpTaxGrs.Location = New System.Drawing.Point(16, 16)
        Me.lblThisEmpTaxGrs.Name = "lblThisEmpTaxGrs"
        Me.lblThisEmpTaxGrs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblThisEmpTaxGrs.Size = New System.Drawing.Size(101, 17)
        Me.lblThisEmpTaxGrs.TabIndex = 116
        Me.lblThisEmpTaxGrs.Text = "Taxable Gross"
        '
        '_lblFormLabel_17
        '
        Me._lblFormLabel_17.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_17, CType(17, Short))
        Me._lblFormLabel_17.Location = New System.Drawing.Point(170, 16)
        Me._lblFormLabel_17.Name = "_lblFormLabel_17"
        Me._lblFormLabel_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_17.Size = New System.Drawing.Size(77, 13)
        Me._lblFormLabel_17.TabIndex = 70
        Me._lblFormLabel_17.Text = "Tax Paid"
        '
        'fraP45
        '
        Me.fraP45.BackColor = System.Drawing.SystemColors.Control
        Me.fraP45.Controls.Add(Me.txtP45TaxPaid)
        Me.fraP45.Controls.Add(Me.txtP45TaxableGross)
        Me.fraP45.Controls.Add(Me.lblP45TaxGrs)
        Me.fraP45.Controls.Add(Me._lblFormLabel_15)
        Me.fraP45.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraP45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraP45.Location = New System.Drawing.Point(8, 16)
        Me.fraP45.Name = "fraP45"
        Me.fraP45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraP45.Size = New System.Drawing.Size(323, 57)
        Me.fraP45.TabIndex = 67
        Me.fraP45.TabStop = False
        Me.fraP45.Text = "P45"
        '
        'txtP45TaxPaid
        '
        Me.txtP45TaxPaid.AcceptsReturn = True
        Me.txtP45TaxPaid.BackColor = System.Drawing.SystemColors.Window
        Me.txtP45TaxPaid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtP45TaxPaid.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP45TaxPaid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtP45TaxPaid.Location = New System.Drawing.Point(170, 32)
        Me.txtP45TaxPaid.MaxLength = 20
        Me.txtP45TaxPaid.Name = "txtP45TaxPaid"
        Me.txtP45TaxPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtP45TaxPaid.Size = New System.Drawing.Size(137, 20)
        Me.txtP45TaxPaid.TabIndex = 27
        Me.txtP45TaxPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtP45TaxableGross
        '
        Me.txtP45TaxableGross.AcceptsReturn = True
        Me.txtP45TaxableGross.BackColor = System.Drawing.SystemColors.Window
        Me.txtP45TaxableGross.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtP45TaxableGross.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP45TaxableGross.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtP45TaxableGross.Location = New System.Drawing.Point(mint_RTI_UNPAID, 32)
        Me.txtP45TaxableGross.MaxLength = 20
        Me.txtP45TaxableGross.Name = "txtP45TaxableGross"
        Me.txtP45TaxableGross.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtP45TaxableGross.Size = New System.Drawing.Size(137, 20)
        Me.txtP45TaxableGross.TabIndex = 26
        Me.txtP45TaxableGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblP45TaxGrs
        '
        Me.lblP45TaxGrs.BackColor = System.Drawing.SystemColors.Control
        Me.lblP45TaxGrs.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblP45TaxGrs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblP45TaxGrs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblP45TaxGrs.Location = New System.Drawing.Point(16, 16)
        Me.lblP45TaxGrs.Name = "lblP45TaxGrs"
        Me.lblP45TaxGrs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblP45TaxGrs.Size = New System.Drawing.Size(129, 17)
        Me.lblP45TaxGrs.TabIndex = 115
        Me.lblP45TaxGrs.Text = "Taxable Gross"
        '
        '_lblFormLabel_15
        '
        Me._lblFormLabel_15.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_15, CType(15, Short))
        Me._lblFormLabel_15.Location = New System.Drawing.Point(170, 16)
        Me._lblFormLabel_15.Name = "_lblFormLabel_15"
        Me._lblFormLabel_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_15.Size = New System.Drawing.Size(77, 13)
        Me._lblFormLabel_15.TabIndex = 69
        Me._lblFormLabel_15.Text = "Tax Paid"
        '
        'fraTax
        '
        Me.fraTax.BackColor = System.Drawing.SystemColors.Control
        Me.fraTax.Controls.Add(Me.mecPayslipDate)
        Me.fraTax.Controls.Add(Me.txtPayAtWM)
        Me.fraTax.Controls.Add(Me.chkPayRebate)
        Me.fraTax.Controls.Add(Me.txtPayWeeks)
        Me.fraTax.Controls.Add(Me.txtTaxAtWM)
        Me.fraTax.Controls.Add(Me.chkW1M1)
        Me.fraTax.Controls.Add(Me.txtTaxCode)
        Me.fraTax.Controls.Add(Me.lblPayatWM)
        Me.fraTax.Controls.Add(Me.lblW1M1)
        Me.fraTax.Controls.Add(Me._lblFormLabel_20)
        Me.fraTax.Controls.Add(Me.lblPayWeeks)
        Me.fraTax.Controls.Add(Me.lblTaxAtWM)
        Me.fraTax.Controls.Add(Me._lblFormLabel_11)
        Me.fraTax.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTax.Location = New System.Drawing.Point(8, 144)
        Me.fraTax.Name = "fraTax"
        Me.fraTax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTax.Size = New System.Drawing.Size(193, 113)
        Me.fraTax.TabIndex = 58
        Me.fraTax.TabStop = False
        Me.fraTax.Text = "Tax"
        '
        'mecPayslipDate
        '
        Me.mecPayslipDate.AllowPromptAsInput = False
        Me.mecPayslipDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecPayslipDate.Location = New System.Drawing.Point(110, 32)
        Me.mecPayslipDate.Mask = mstr_DATE_MASK
        Me.mecPayslipDate.Name = "mecPayslipDate"
        Me.mecPayslipDate.Size = New System.Drawing.Size(75, 20)
        Me.mecPayslipDate.TabIndex = 16
        '
        'txtPayAtWM
        '
        Me.txtPayAtWM.AcceptsReturn = True
        Me.txtPayAtWM.BackColor = System.Drawing.SystemColors.Window
        Me.txtPayAtWM.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPayAtWM.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPayAtWM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPayAtWM.Location = New System.Drawing.Point(8, 88)
        Me.txtPayAtWM.MaxLength = 2
        Me.txtPayAtWM.Name = "txtPayAtWM"
        Me.txtPayAtWM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPayAtWM.Size = New System.Drawing.Size(33, 20)
        Me.txtPayAtWM.TabIndex = 17
        Me.txtPayAtWM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkPayRebate
        '
        Me.chkPayRebate.BackColor = System.Drawing.SystemColors.Control
        Me.chkPayRebate.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPayRebate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPayRebate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPayRebate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPayRebate.Location = New System.Drawing.Point(124, 72)
        Me.chkPayRebate.Name = "chkPayRebate"
        Me.chkPayRebate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPayRebate.Size = New System.Drawing.Size(65, 33)
        Me.chkPayRebate.TabIndex = 20
        Me.chkPayRebate.Text = "Pay Rebate"
        Me.chkPayRebate.UseVisualStyleBackColor = False
        Me.chkPayRebate.Visible = False
        '
        'txtPayWeeks
        '
        Me.txtPayWeeks.AcceptsReturn = True
        Me.txtPayWeeks.BackColor = System.Drawing.SystemColors.Window
        Me.txtPayWeeks.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPayWeeks.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPayWeeks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPayWeeks.Location = New System.Drawing.Point(88, 88)
        Me.txtPayWeeks.MaxLength = 2
        Me.txtPayWeeks.Name = "txtPayWeeks"
        Me.txtPayWeeks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPayWeeks.Size = New System.Drawing.Size(33, 20)
        Me.txtPayWeeks.TabIndex = 19
        Me.txtPayWeeks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxAtWM
        '
        Me.txtTaxAtWM.AcceptsReturn = True
        Me.txtTaxAtWM.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaxAtWM.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaxAtWM.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxAtWM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaxAtWM.Location = New System.Drawing.Point(48, 88)
        Me.txtTaxAtWM.MaxLength = 2
        Me.txtTaxAtWM.Name = "txtTaxAtWM"
        Me.txtTaxAtWM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaxAtWM.Size = New System.Drawing.Size(33, 20)
        Me.txtTaxAtWM.TabIndex = 18
        Me.txtTaxAtWM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkW1M1
        '
        Me.chkW1M1.BackColor = System.Drawing.SystemColors.Control
        Me.chkW1M1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkW1M1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkW1M1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkW1M1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkW1M1.Location = New System.Drawing.Point(79, 32)
        Me.chkW1M1.Name = "chkW1M1"
        Me.chkW1M1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkW1M1.Size = New System.Drawing.Size(17, 19)
        Me.chkW1M1.TabIndex = 15
        Me.chkW1M1.UseVisualStyleBackColor = False
        '
        'txtTaxCode
        '
        Me.txtTaxCode.AcceptsReturn = True
        Me.txtTaxCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaxCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaxCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaxCode.Location = New System.Drawing.Point(8, 32)
        Me.txtTaxCode.MaxLength = 8
        Me.txtTaxCode.Name = "txtTaxCode"
        Me.txtTaxCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaxCode.Size = New System.Drawing.Size(65, 20)
        Me.txtTaxCode.TabIndex = 14
        Me.txtTaxCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPayatWM
        '
        Me.lblPayatWM.BackColor = System.Drawing.SystemColors.Control
        Me.lblPayatWM.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayatWM.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayatWM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPayatWM.Location = New System.Drawing.Point(8, 56)
        Me.lblPayatWM.Name = "lblPayatWM"
        Me.lblPayatWM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPayatWM.Size = New System.Drawing.Size(37, 25)
        Me.lblPayatWM.TabIndex = 82
        Me.lblPayatWM.Text = "set at runtime"
        '
        'lblW1M1
        '
        Me.lblW1M1.BackColor = System.Drawing.SystemColors.Control
        Me.lblW1M1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblW1M1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblW1M1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblW1M1.Location = New System.Drawing.Point(80, 16)
        Me.lblW1M1.Name = "lblW1M1"
        Me.lblW1M1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblW1M1.Size = New System.Drawing.Size(25, 17)
        Me.lblW1M1.TabIndex = 75
        Me.lblW1M1.Text = "W1"
        '
        '_lblFormLabel_20
        '
        Me._lblFormLabel_20.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_20, CType(20, Short))
        Me._lblFormLabel_20.Location = New System.Drawing.Point(112, 16)
        Me._lblFormLabel_20.Name = "_lblFormLabel_20"
        Me._lblFormLabel_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_20.Size = New System.Drawing.Size(68, 13)
        Me._lblFormLabel_20.TabIndex = 73
        Me._lblFormLabel_20.Text = "Payslip Date"
        '
        'lblPayWeeks
        '
        Me.lblPayWeeks.BackColor = System.Drawing.SystemColors.Control
        Me.lblPayWeeks.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayWeeks.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayWeeks.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPayWeeks.Location = New System.Drawing.Point(88, 56)
        Me.lblPayWeeks.Name = "lblPayWeeks"
        Me.lblPayWeeks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPayWeeks.Size = New System.Drawing.Size(53, 29)
        Me.lblPayWeeks.TabIndex = 66
        Me.lblPayWeeks.Text = "Pay Weeks"
        '
        'lblTaxAtWM
        '
        Me.lblTaxAtWM.BackColor = System.Drawing.SystemColors.Control
        Me.lblTaxAtWM.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTaxAtWM.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxAtWM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxAtWM.Location = New System.Drawing.Point(48, 56)
        Me.lblTaxAtWM.Name = "lblTaxAtWM"
        Me.lblTaxAtWM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTaxAtWM.Size = New System.Drawing.Size(37, 29)
        Me.lblTaxAtWM.TabIndex = 65
        Me.lblTaxAtWM.Text = "set at runtime"
        '
        '_lblFormLabel_11
        '
        Me._lblFormLabel_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_11, CType(mint_RTI_ON, Short))
        Me._lblFormLabel_11.Location = New System.Drawing.Point(mint_RTI_UNPAID, 16)
        Me._lblFormLabel_11.Name = "_lblFormLabel_11"
        Me._lblFormLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_11.Size = New System.Drawing.Size(77, 13)
        Me._lblFormLabel_11.TabIndex = 64
        Me._lblFormLabel_11.Text = "Tax Code"
        '
        'fraAddsDeds
        '
        Me.fraAddsDeds.BackColor = System.Drawing.SystemColors.Control
        Me.fraAddsDeds.Controls.Add(Me.lblFP)
        Me.fraAddsDeds.Controls.Add(Me.cmdRestoreAddsDeds)
        Me.fraAddsDeds.Controls.Add(Me.cmdChangeAddsDeds)
        Me.fraAddsDeds.Controls.Add(Me.txtBasicPay)
        Me.fraAddsDeds.Controls.Add(Me.txtBasicRate)
        Me.fraAddsDeds.Controls.Add(Me.txtBasicHours)
        Me.fraAddsDeds.Controls.Add(Me.lblBasicPay)
        Me.fraAddsDeds.Controls.Add(Me.lblStudentLoan)
        Me.fraAddsDeds.Controls.Add(Me.lblTaxCredit)
        Me.fraAddsDeds.Controls.Add(Me._lblFormLabel_7)
        Me.fraAddsDeds.Controls.Add(Me.lblDeductions)
        Me.fraAddsDeds.Controls.Add(Me.lblAdditions)
        Me.fraAddsDeds.Controls.Add(Me._lblFormLabel_10)
        Me.fraAddsDeds.Controls.Add(Me._lblFormLabel_9)
        Me.fraAddsDeds.Controls.Add(Me._lblFormLabel_6)
        Me.fraAddsDeds.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAddsDeds.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAddsDeds.Location = New System.Drawing.Point(8, 18)
        Me.fraAddsDeds.Name = "fraAddsDeds"
        Me.fraAddsDeds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAddsDeds.Size = New System.Drawing.Size(343, 117)
        Me.fraAddsDeds.TabIndex = 57
        Me.fraAddsDeds.TabStop = False
        Me.fraAddsDeds.Text = "Additions and Deductions This Period"
        '
        'lblFP
        '
        Me.lblFP.BackColor = System.Drawing.SystemColors.Control
        Me.lblFP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFP.Location = New System.Drawing.Point(317, 35)
        Me.lblFP.Name = "lblFP"
        Me.lblFP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFP.Size = New System.Drawing.Size(21, 17)
        Me.lblFP.TabIndex = 115
        Me.lblFP.Text = "FP"
        Me.lblFP.Visible = False
        '
        'cmdRestoreAddsDeds
        '
        Me.cmdRestoreAddsDeds.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRestoreAddsDeds.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRestoreAddsDeds.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRestoreAddsDeds.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRestoreAddsDeds.Location = New System.Drawing.Point(8, 88)
        Me.cmdRestoreAddsDeds.Name = "cmdRestoreAddsDeds"
        Me.cmdRestoreAddsDeds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRestoreAddsDeds.Size = New System.Drawing.Size(85, 25)
        Me.cmdRestoreAddsDeds.TabIndex = mint_RTI_ON
        Me.cmdRestoreAddsDeds.Text = "&Restore"
        Me.cmdRestoreAddsDeds.UseVisualStyleBackColor = False
        '
        'cmdChangeAddsDeds
        '
        Me.cmdChangeAddsDeds.BackColor = System.Drawing.SystemColors.Control
        Me.cmdChangeAddsDeds.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChangeAddsDeds.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChangeAddsDeds.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdChangeAddsDeds.Location = New System.Drawing.Point(8, 56)
        Me.cmdChangeAddsDeds.Name = "cmdChangeAddsDeds"
        Me.cmdChangeAddsDeds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChangeAddsDeds.Size = New System.Drawing.Size(85, 25)
        Me.cmdChangeAddsDeds.TabIndex = mint_RTI_OFF
        Me.cmdChangeAddsDeds.Text = "&Change..."
        Me.cmdChangeAddsDeds.UseVisualStyleBackColor = False
        '
        'txtBasicPay
        '
        Me.txtBasicPay.AcceptsReturn = True
        Me.txtBasicPay.BackColor = System.Drawing.SystemColors.Window
        Me.txtBasicPay.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBasicPay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBasicPay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBasicPay.Location = New System.Drawing.Point(180, 32)
        Me.txtBasicPay.MaxLength = mint_RTI_UNPAID
        Me.txtBasicPay.Name = "txtBasicPay"
        Me.txtBasicPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBasicPay.Size = New System.Drawing.Size(137, 20)
        Me.txtBasicPay.TabIndex = 9
        Me.txtBasicPay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBasicRate
        '
        Me.txtBasicRate.AcceptsReturn = True
        Me.txtBasicRate.BackColor = System.Drawing.SystemColors.Window
        Me.txtBasicRate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBasicRate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBasicRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBasicRate.Location = New System.Drawing.Point(96, 32)
        Me.txtBasicRate.MaxLength = 8
        Me.txtBasicRate.Name = "txtBasicRate"
        Me.txtBasicRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBasicRate.Size = New System.Drawing.Size(65, 20)
        Me.txtBasicRate.TabIndex = 8
        Me.txtBasicRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBasicHours
        '
        Me.txtBasicHours.AcceptsReturn = True
        Me.txtBasicHours.BackColor = System.Drawing.SystemColors.Window
        Me.txtBasicHours.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBasicHours.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBasicHours.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBasicHours.Location = New System.Drawing.Point(mint_RTI_UNPAID, 32)
        Me.txtBasicHours.MaxLength = 7
        Me.txtBasicHours.Name = "txtBasicHours"
        Me.txtBasicHours.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBasicHours.Size = New System.Drawing.Size(65, 20)
        Me.txtBasicHours.TabIndex = 7
        Me.txtBasicHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBasicPay
        '
        Me.lblBasicPay.BackColor = System.Drawing.SystemColors.Control
        Me.lblBasicPay.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBasicPay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBasicPay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBasicPay.Location = New System.Drawing.Point(184, 16)
        Me.lblBasicPay.Name = "lblBasicPay"
        Me.lblBasicPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBasicPay.Size = New System.Drawing.Size(65, 17)
        Me.lblBasicPay.TabIndex = 114
        Me.lblBasicPay.Text = "Basic Pay"
        '
        'lblStudentLoan
        '
        Me.lblStudentLoan.BackColor = System.Drawing.SystemColors.Control
        Me.lblStudentLoan.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStudentLoan.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStudentLoan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStudentLoan.Location = New System.Drawing.Point(319, 87)
        Me.lblStudentLoan.Name = "lblStudentLoan"
        Me.lblStudentLoan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStudentLoan.Size = New System.Drawing.Size(19, 17)
        Me.lblStudentLoan.TabIndex = 81
        Me.lblStudentLoan.Text = "SL"
        Me.lblStudentLoan.Visible = False
        '
        'lblTaxCredit
        '
        Me.lblTaxCredit.BackColor = System.Drawing.SystemColors.Control
        Me.lblTaxCredit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTaxCredit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxCredit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxCredit.Location = New System.Drawing.Point(319, 64)
        Me.lblTaxCredit.Name = "lblTaxCredit"
        Me.lblTaxCredit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTaxCredit.Size = New System.Drawing.Size(21, 17)
        Me.lblTaxCredit.TabIndex = 80
        Me.lblTaxCredit.Text = "TC"
        Me.lblTaxCredit.Visible = False
        '
        '_lblFormLabel_7
        '
        Me._lblFormLabel_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_7, CType(7, Short))
        Me._lblFormLabel_7.Location = New System.Drawing.Point(96, 16)
        Me._lblFormLabel_7.Name = "_lblFormLabel_7"
        Me._lblFormLabel_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_7.Size = New System.Drawing.Size(57, 17)
        Me._lblFormLabel_7.TabIndex = 78
        Me._lblFormLabel_7.Text = "Rate"
        '
        'lblDeductions
        '
        Me.lblDeductions.BackColor = System.Drawing.SystemColors.Control
        Me.lblDeductions.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDeductions.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDeductions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDeductions.Location = New System.Drawing.Point(180, 87)
        Me.lblDeductions.Name = "lblDeductions"
        Me.lblDeductions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDeductions.Size = New System.Drawing.Size(137, 19)
        Me.lblDeductions.TabIndex = 13
        Me.lblDeductions.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAdditions
        '
        Me.lblAdditions.BackColor = System.Drawing.SystemColors.Control
        Me.lblAdditions.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAdditions.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAdditions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdditions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAdditions.Location = New System.Drawing.Point(180, 61)
        Me.lblAdditions.Name = "lblAdditions"
        Me.lblAdditions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAdditions.Size = New System.Drawing.Size(137, 19)
        Me.lblAdditions.TabIndex = mint_RTI_UNPAID
        Me.lblAdditions.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_10
        '
        Me._lblFormLabel_10.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_10, CType(mint_RTI_OFF, Short))
        Me._lblFormLabel_10.Location = New System.Drawing.Point(116, 88)
        Me._lblFormLabel_10.Name = "_lblFormLabel_10"
        Me._lblFormLabel_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_10.Size = New System.Drawing.Size(61, 19)
        Me._lblFormLabel_10.TabIndex = 63
        Me._lblFormLabel_10.Text = "Deductions"
        Me._lblFormLabel_10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_9
        '
        Me._lblFormLabel_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_9, CType(9, Short))
        Me._lblFormLabel_9.Location = New System.Drawing.Point(116, 64)
        Me._lblFormLabel_9.Name = "_lblFormLabel_9"
        Me._lblFormLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_9.Size = New System.Drawing.Size(61, 19)
        Me._lblFormLabel_9.TabIndex = 62
        Me._lblFormLabel_9.Text = "Additions"
        Me._lblFormLabel_9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_6
        '
        Me._lblFormLabel_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_6, CType(6, Short))
        Me._lblFormLabel_6.Location = New System.Drawing.Point(mint_RTI_UNPAID, 16)
        Me._lblFormLabel_6.Name = "_lblFormLabel_6"
        Me._lblFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_6.Size = New System.Drawing.Size(77, 13)
        Me._lblFormLabel_6.TabIndex = 61
        Me._lblFormLabel_6.Text = "Basic Hours"
        '
        'fraP45Check
        '
        Me.fraP45Check.BackColor = System.Drawing.SystemColors.Control
        Me.fraP45Check.Controls.Add(Me.cmdPrintP45)
        Me.fraP45Check.Controls.Add(Me.cmdP45Calculate)
        Me.fraP45Check.Controls.Add(Me.cmdP45Next)
        Me.fraP45Check.Controls.Add(Me.Frame3)
        Me.fraP45Check.Controls.Add(Me.Frame2)
        Me.fraP45Check.Controls.Add(Me.Frame1)
        Me.fraP45Check.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraP45Check.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraP45Check.Location = New System.Drawing.Point(448, 40)
        Me.fraP45Check.Name = "fraP45Check"
        Me.fraP45Check.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraP45Check.Size = New System.Drawing.Size(361, 451)
        Me.fraP45Check.TabIndex = 83
        Me.fraP45Check.TabStop = False
        Me.fraP45Check.Text = "P45 Check"
        '
        'cmdPrintP45
        '
        Me.cmdPrintP45.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrintP45.CausesValidation = False
        Me.cmdPrintP45.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrintP45.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdPrintP45.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintP45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrintP45.Location = New System.Drawing.Point(192, 414)
        Me.cmdPrintP45.Name = "cmdPrintP45"
        Me.cmdPrintP45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrintP45.Size = New System.Drawing.Size(75, 29)
        Me.cmdPrintP45.TabIndex = 106
        Me.cmdPrintP45.Text = "&Print"
        Me.cmdPrintP45.UseVisualStyleBackColor = False
        Me.cmdPrintP45.Visible = False
        '
        'cmdP45Calculate
        '
        Me.cmdP45Calculate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdP45Calculate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdP45Calculate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdP45Calculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdP45Calculate.Location = New System.Drawing.Point(276, 414)
        Me.cmdP45Calculate.Name = "cmdP45Calculate"
        Me.cmdP45Calculate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdP45Calculate.Size = New System.Drawing.Size(75, 29)
        Me.cmdP45Calculate.TabIndex = 93
        Me.cmdP45Calculate.Text = "C&alculate"
        Me.cmdP45Calculate.UseVisualStyleBackColor = False
        '
        'cmdP45Next
        '
        Me.cmdP45Next.BackColor = System.Drawing.SystemColors.Control
        Me.cmdP45Next.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdP45Next.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdP45Next.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdP45Next.Location = New System.Drawing.Point(276, 414)
        Me.cmdP45Next.Name = "cmdP45Next"
        Me.cmdP45Next.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdP45Next.Size = New System.Drawing.Size(75, 29)
        Me.cmdP45Next.TabIndex = 94
        Me.cmdP45Next.Text = "&Next"
        Me.cmdP45Next.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Frame4)
        Me.Frame3.Controls.Add(Me.lblP45CheckCalculated)
        Me.Frame3.Controls.Add(Me._lblFormLabel_24)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(mint_RTI_UNPAID, 152)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(341, 209)
        Me.Frame3.TabIndex = 97
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "B/F Pay and Tax"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.txtP45CheckTaxPaid)
        Me.Frame4.Controls.Add(Me.txtP45CheckTaxableGross)
        Me.Frame4.Controls.Add(Me._lblFormLabel_22)
        Me.Frame4.Controls.Add(Me._lblFormLabel_21)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(40, 36)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(265, 105)
        Me.Frame4.TabIndex = 98
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "P45"
        '
        'txtP45CheckTaxPaid
        '
        Me.txtP45CheckTaxPaid.AcceptsReturn = True
        Me.txtP45CheckTaxPaid.BackColor = System.Drawing.SystemColors.Window
        Me.txtP45CheckTaxPaid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtP45CheckTaxPaid.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP45CheckTaxPaid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtP45CheckTaxPaid.Location = New System.Drawing.Point(108, 60)
        Me.txtP45CheckTaxPaid.MaxLength = 20
        Me.txtP45CheckTaxPaid.Name = "txtP45CheckTaxPaid"
        Me.txtP45CheckTaxPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtP45CheckTaxPaid.Size = New System.Drawing.Size(137, 20)
        Me.txtP45CheckTaxPaid.TabIndex = 92
        Me.txtP45CheckTaxPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtP45CheckTaxableGross
        '
        Me.txtP45CheckTaxableGross.AcceptsReturn = True
        Me.txtP45CheckTaxableGross.BackColor = System.Drawing.SystemColors.Window
        Me.txtP45CheckTaxableGross.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtP45CheckTaxableGross.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP45CheckTaxableGross.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtP45CheckTaxableGross.Location = New System.Drawing.Point(108, 32)
        Me.txtP45CheckTaxableGross.MaxLength = 20
        Me.txtP45CheckTaxableGross.Name = "txtP45CheckTaxableGross"
        Me.txtP45CheckTaxableGross.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtP45CheckTaxableGross.Size = New System.Drawing.Size(137, 20)
        Me.txtP45CheckTaxableGross.TabIndex = 91
        Me.txtP45CheckTaxableGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblFormLabel_22
        '
        Me._lblFormLabel_22.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_22, CType(22, Short))
        Me._lblFormLabel_22.Location = New System.Drawing.Point(16, 60)
        Me._lblFormLabel_22.Name = "_lblFormLabel_22"
        Me._lblFormLabel_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_22.Size = New System.Drawing.Size(85, 13)
        Me._lblFormLabel_22.TabIndex = 100
        Me._lblFormLabel_22.Text = "Tax Paid"
        Me._lblFormLabel_22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_21
        '
        Me._lblFormLabel_21.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_21, CType(21, Short))
        Me._lblFormLabel_21.Location = New System.Drawing.Point(16, 36)
        Me._lblFormLabel_21.Name = "_lblFormLabel_21"
        Me._lblFormLabel_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_21.Size = New System.Drawing.Size(85, 13)
        Me._lblFormLabel_21.TabIndex = 99
        Me._lblFormLabel_21.Text = "Taxable Gross"
        Me._lblFormLabel_21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblP45CheckCalculated
        '
        Me.lblP45CheckCalculated.BackColor = System.Drawing.SystemColors.Window
        Me.lblP45CheckCalculated.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblP45CheckCalculated.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblP45CheckCalculated.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblP45CheckCalculated.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblP45CheckCalculated.Location = New System.Drawing.Point(148, 168)
        Me.lblP45CheckCalculated.Name = "lblP45CheckCalculated"
        Me.lblP45CheckCalculated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblP45CheckCalculated.Size = New System.Drawing.Size(137, 19)
        Me.lblP45CheckCalculated.TabIndex = 102
        Me.lblP45CheckCalculated.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_24
        '
        Me._lblFormLabel_24.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_24.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_24, CType(24, Short))
        Me._lblFormLabel_24.Location = New System.Drawing.Point(28, 172)
        Me._lblFormLabel_24.Name = "_lblFormLabel_24"
        Me._lblFormLabel_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_24.Size = New System.Drawing.Size(109, 13)
        Me._lblFormLabel_24.TabIndex = 101
        Me._lblFormLabel_24.Text = "Calculated Tax"
        Me._lblFormLabel_24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkP45CheckUsePreBudgetTaxRates)
        Me.Frame2.Controls.Add(Me.txtP45CheckTaxWM)
        Me.Frame2.Controls.Add(Me.txtP45CheckTaxCode)
        Me.Frame2.Controls.Add(Me.lblP45CheckTaxWM)
        Me.Frame2.Controls.Add(Me._lblFormLabel_12)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(184, 16)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(169, 117)
        Me.Frame2.TabIndex = 87
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Tax"
        '
        'chkP45CheckUsePreBudgetTaxRates
        '
        Me.chkP45CheckUsePreBudgetTaxRates.BackColor = System.Drawing.SystemColors.Control
        Me.chkP45CheckUsePreBudgetTaxRates.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkP45CheckUsePreBudgetTaxRates.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkP45CheckUsePreBudgetTaxRates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkP45CheckUsePreBudgetTaxRates.Location = New System.Drawing.Point(96, 80)
        Me.chkP45CheckUsePreBudgetTaxRates.Name = "chkP45CheckUsePreBudgetTaxRates"
        Me.chkP45CheckUsePreBudgetTaxRates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkP45CheckUsePreBudgetTaxRates.Size = New System.Drawing.Size(61, 25)
        Me.chkP45CheckUsePreBudgetTaxRates.TabIndex = 90
        Me.chkP45CheckUsePreBudgetTaxRates.Text = "Pre 18th June"
        Me.chkP45CheckUsePreBudgetTaxRates.UseVisualStyleBackColor = False
        Me.chkP45CheckUsePreBudgetTaxRates.Visible = False
        '
        'txtP45CheckTaxWM
        '
        Me.txtP45CheckTaxWM.AcceptsReturn = True
        Me.txtP45CheckTaxWM.BackColor = System.Drawing.SystemColors.Window
        Me.txtP45CheckTaxWM.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtP45CheckTaxWM.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP45CheckTaxWM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtP45CheckTaxWM.Location = New System.Drawing.Point(mint_RTI_UNPAID, 84)
        Me.txtP45CheckTaxWM.MaxLength = 2
        Me.txtP45CheckTaxWM.Name = "txtP45CheckTaxWM"
        Me.txtP45CheckTaxWM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtP45CheckTaxWM.Size = New System.Drawing.Size(25, 20)
        Me.txtP45CheckTaxWM.TabIndex = 89
        Me.txtP45CheckTaxWM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtP45CheckTaxCode
        '
        Me.txtP45CheckTaxCode.AcceptsReturn = True
        Me.txtP45CheckTaxCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtP45CheckTaxCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtP45CheckTaxCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP45CheckTaxCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtP45CheckTaxCode.Location = New System.Drawing.Point(mint_RTI_UNPAID, 36)
        Me.txtP45CheckTaxCode.MaxLength = 8
        Me.txtP45CheckTaxCode.Name = "txtP45CheckTaxCode"
        Me.txtP45CheckTaxCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtP45CheckTaxCode.Size = New System.Drawing.Size(65, 20)
        Me.txtP45CheckTaxCode.TabIndex = 88
        Me.txtP45CheckTaxCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblP45CheckTaxWM
        '
        Me.lblP45CheckTaxWM.BackColor = System.Drawing.SystemColors.Control
        Me.lblP45CheckTaxWM.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblP45CheckTaxWM.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblP45CheckTaxWM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblP45CheckTaxWM.Location = New System.Drawing.Point(mint_RTI_UNPAID, 68)
        Me.lblP45CheckTaxWM.Name = "lblP45CheckTaxWM"
        Me.lblP45CheckTaxWM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblP45CheckTaxWM.Size = New System.Drawing.Size(77, 13)
        Me.lblP45CheckTaxWM.TabIndex = 96
        Me.lblP45CheckTaxWM.Text = "Tax at Month"
        '
        '_lblFormLabel_12
        '
        Me._lblFormLabel_12.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_12, CType(mint_RTI_UNPAID, Short))
        Me._lblFormLabel_12.Location = New System.Drawing.Point(mint_RTI_UNPAID, 20)
        Me._lblFormLabel_12.Name = "_lblFormLabel_12"
        Me._lblFormLabel_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_12.Size = New System.Drawing.Size(77, 13)
        Me._lblFormLabel_12.TabIndex = 95
        Me._lblFormLabel_12.Text = "Tax Code"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(mint_RTI_UNPAID, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(161, 117)
        Me.Frame1.TabIndex = 84
        Me.Frame1.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(145, 45)
        Me.Label2.TabIndex = 86
        Me.Label2.Text = "Enter the figures from the employee's P45 and press ENTER"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(145, 37)
        Me.Label1.TabIndex = 85
        Me.Label1.Text = "P45 Check"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdQPay
        '
        Me.cmdQPay.BackColor = System.Drawing.SystemColors.Control
        Me.cmdQPay.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdQPay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdQPay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdQPay.Location = New System.Drawing.Point(32, 400)
        Me.cmdQPay.Name = "cmdQPay"
        Me.cmdQPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdQPay.Size = New System.Drawing.Size(61, 29)
        Me.cmdQPay.TabIndex = 104
        Me.cmdQPay.Text = "Q&Pay"
        Me.cmdQPay.UseVisualStyleBackColor = False
        '
        'cmdCyneTec
        '
        Me.cmdCyneTec.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCyneTec.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCyneTec.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCyneTec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCyneTec.Location = New System.Drawing.Point(32, 364)
        Me.cmdCyneTec.Name = "cmdCyneTec"
        Me.cmdCyneTec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCyneTec.Size = New System.Drawing.Size(61, 29)
        Me.cmdCyneTec.TabIndex = 103
        Me.cmdCyneTec.Text = "Q&Tax"
        Me.cmdCyneTec.UseVisualStyleBackColor = False
        '
        'fraResults
        '
        Me.fraResults.BackColor = System.Drawing.SystemColors.Control
        Me.fraResults.Controls.Add(Me.fraReports)
        Me.fraResults.Controls.Add(Me.txtTargetNetPay)
        Me.fraResults.Controls.Add(Me.cmdPrint)
        Me.fraResults.Controls.Add(Me.cmdSave)
        Me.fraResults.Controls.Add(Me.cmdMoreInfo)
        Me.fraResults.Controls.Add(Me.cmdSaveNext)
        Me.fraResults.Controls.Add(Me.lblTaxCredits)
        Me.fraResults.Controls.Add(Me.lblResultsTaxCredits)
        Me.fraResults.Controls.Add(Me._lblFormLabel_4)
        Me.fraResults.Controls.Add(Me.lblTargetNetPay)
        Me.fraResults.Controls.Add(Me.lblResultsNetPay)
        Me.fraResults.Controls.Add(Me.lblResultsTax)
        Me.fraResults.Controls.Add(Me.lblResultsNIC)
        Me.fraResults.Controls.Add(Me.lblResultsDeductions)
        Me.fraResults.Controls.Add(Me._lblFormLabel_3)
        Me.fraResults.Controls.Add(Me._lblFormLabel_2)
        Me.fraResults.Controls.Add(Me._lblFormLabel_1)
        Me.fraResults.Controls.Add(Me._lblFormLabel_0)
        Me.fraResults.Controls.Add(Me.lblResultsGrossPay)
        Me.fraResults.Controls.Add(Me.cmdCarryForward)
        Me.fraResults.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraResults.Location = New System.Drawing.Point(812, 40)
        Me.fraResults.Name = "fraResults"
        Me.fraResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraResults.Size = New System.Drawing.Size(189, 451)
        Me.fraResults.TabIndex = 52
        Me.fraResults.TabStop = False
        Me.fraResults.Text = "Results"
        '
        'fraReports
        '
        Me.fraReports.BackColor = System.Drawing.SystemColors.Control
        Me.fraReports.Controls.Add(Me.optCalcAudit)
        Me.fraReports.Controls.Add(Me.OptPayslip)
        Me.fraReports.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraReports.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraReports.Location = New System.Drawing.Point(16, 360)
        Me.fraReports.Name = "fraReports"
        Me.fraReports.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraReports.Size = New System.Drawing.Size(161, 49)
        Me.fraReports.TabIndex = 41
        Me.fraReports.TabStop = False
        '
        'optCalcAudit
        '
        Me.optCalcAudit.BackColor = System.Drawing.SystemColors.Control
        Me.optCalcAudit.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCalcAudit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCalcAudit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCalcAudit.Location = New System.Drawing.Point(8, 8)
        Me.optCalcAudit.Name = "optCalcAudit"
        Me.optCalcAudit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCalcAudit.Size = New System.Drawing.Size(145, 17)
        Me.optCalcAudit.TabIndex = 42
        Me.optCalcAudit.TabStop = True
        Me.optCalcAudit.Text = "Calculation Audit Report"
        Me.optCalcAudit.UseVisualStyleBackColor = False
        '
        'OptPayslip
        '
        Me.OptPayslip.BackColor = System.Drawing.SystemColors.Control
        Me.OptPayslip.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptPayslip.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptPayslip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPayslip.Location = New System.Drawing.Point(8, 24)
        Me.OptPayslip.Name = "OptPayslip"
        Me.OptPayslip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptPayslip.Size = New System.Drawing.Size(145, 17)
        Me.OptPayslip.TabIndex = 43
        Me.OptPayslip.TabStop = True
        Me.OptPayslip.Text = "Payslip Report"
        Me.OptPayslip.UseVisualStyleBackColor = False
        '
        'txtTargetNetPay
        '
        Me.txtTargetNetPay.AcceptsReturn = True
        Me.txtTargetNetPay.BackColor = System.Drawing.SystemColors.Window
        Me.txtTargetNetPay.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTargetNetPay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTargetNetPay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTargetNetPay.Location = New System.Drawing.Point(16, 343)
        Me.txtTargetNetPay.MaxLength = 20
        Me.txtTargetNetPay.Name = "txtTargetNetPay"
        Me.txtTargetNetPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTargetNetPay.Size = New System.Drawing.Size(161, 20)
        Me.txtTargetNetPay.TabIndex = 40
        Me.txtTargetNetPay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(134, 412)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(49, 29)
        Me.cmdPrint.TabIndex = 46
        Me.cmdPrint.Text = "&Print"
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(8, 412)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(49, 29)
        Me.cmdSave.TabIndex = 44
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdMoreInfo
        '
        Me.cmdMoreInfo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMoreInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMoreInfo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoreInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMoreInfo.Location = New System.Drawing.Point(16, 286)
        Me.cmdMoreInfo.Name = "cmdMoreInfo"
        Me.cmdMoreInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMoreInfo.Size = New System.Drawing.Size(85, 31)
        Me.cmdMoreInfo.TabIndex = 39
        Me.cmdMoreInfo.Text = "&More Info..."
        Me.cmdMoreInfo.UseVisualStyleBackColor = False
        '
        'lblTaxCredits
        '
        Me.lblTaxCredits.BackColor = System.Drawing.SystemColors.Control
        Me.lblTaxCredits.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTaxCredits.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxCredits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxCredits.Location = New System.Drawing.Point(16, 200)
        Me.lblTaxCredits.Name = "lblTaxCredits"
        Me.lblTaxCredits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTaxCredits.Size = New System.Drawing.Size(105, 17)
        Me.lblTaxCredits.TabIndex = 113
        '
        'lblResultsTaxCredits
        '
        Me.lblResultsTaxCredits.BackColor = System.Drawing.SystemColors.Control
        Me.lblResultsTaxCredits.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResultsTaxCredits.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResultsTaxCredits.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultsTaxCredits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblResultsTaxCredits.Location = New System.Drawing.Point(16, 219)
        Me.lblResultsTaxCredits.Name = "lblResultsTaxCredits"
        Me.lblResultsTaxCredits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResultsTaxCredits.Size = New System.Drawing.Size(161, 19)
        Me.lblResultsTaxCredits.TabIndex = 112
        Me.lblResultsTaxCredits.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_4
        '
        Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_4, CType(4, Short))
        Me._lblFormLabel_4.Location = New System.Drawing.Point(16, 240)
        Me._lblFormLabel_4.Name = "_lblFormLabel_4"
        Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_4.Size = New System.Drawing.Size(81, 13)
        Me._lblFormLabel_4.TabIndex = 111
        Me._lblFormLabel_4.Text = "NET PAY"
        '
        'lblTargetNetPay
        '
        Me.lblTargetNetPay.BackColor = System.Drawing.SystemColors.Control
        Me.lblTargetNetPay.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTargetNetPay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTargetNetPay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTargetNetPay.Location = New System.Drawing.Point(16, 328)
        Me.lblTargetNetPay.Name = "lblTargetNetPay"
        Me.lblTargetNetPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTargetNetPay.Size = New System.Drawing.Size(137, 13)
        Me.lblTargetNetPay.TabIndex = 79
        Me.lblTargetNetPay.Text = "TARGET NET PAY"
        '
        'lblResultsNetPay
        '
        Me.lblResultsNetPay.BackColor = System.Drawing.SystemColors.Control
        Me.lblResultsNetPay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResultsNetPay.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResultsNetPay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultsNetPay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblResultsNetPay.Location = New System.Drawing.Point(16, 260)
        Me.lblResultsNetPay.Name = "lblResultsNetPay"
        Me.lblResultsNetPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResultsNetPay.Size = New System.Drawing.Size(161, 19)
        Me.lblResultsNetPay.TabIndex = 38
        Me.lblResultsNetPay.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResultsTax
        '
        Me.lblResultsTax.BackColor = System.Drawing.SystemColors.Control
        Me.lblResultsTax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResultsTax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResultsTax.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultsTax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblResultsTax.Location = New System.Drawing.Point(16, 171)
        Me.lblResultsTax.Name = "lblResultsTax"
        Me.lblResultsTax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResultsTax.Size = New System.Drawing.Size(161, 19)
        Me.lblResultsTax.TabIndex = 37
        Me.lblResultsTax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResultsNIC
        '
        Me.lblResultsNIC.BackColor = System.Drawing.SystemColors.Control
        Me.lblResultsNIC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResultsNIC.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResultsNIC.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultsNIC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblResultsNIC.Location = New System.Drawing.Point(16, 127)
        Me.lblResultsNIC.Name = "lblResultsNIC"
        Me.lblResultsNIC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResultsNIC.Size = New System.Drawing.Size(161, 19)
        Me.lblResultsNIC.TabIndex = 36
        Me.lblResultsNIC.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResultsDeductions
        '
        Me.lblResultsDeductions.BackColor = System.Drawing.SystemColors.Control
        Me.lblResultsDeductions.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResultsDeductions.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResultsDeductions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultsDeductions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblResultsDeductions.Location = New System.Drawing.Point(16, 83)
        Me.lblResultsDeductions.Name = "lblResultsDeductions"
        Me.lblResultsDeductions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResultsDeductions.Size = New System.Drawing.Size(161, 19)
        Me.lblResultsDeductions.TabIndex = 35
        Me.lblResultsDeductions.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_3
        '
        Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
        Me._lblFormLabel_3.Location = New System.Drawing.Point(16, 152)
        Me._lblFormLabel_3.Name = "_lblFormLabel_3"
        Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_3.Size = New System.Drawing.Size(81, 13)
        Me._lblFormLabel_3.TabIndex = 56
        Me._lblFormLabel_3.Text = "Tax"
        '
        '_lblFormLabel_2
        '
        Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
        Me._lblFormLabel_2.Location = New System.Drawing.Point(16, 108)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(81, 13)
        Me._lblFormLabel_2.TabIndex = 55
        Me._lblFormLabel_2.Text = "NIC"
        '
        '_lblFormLabel_1
        '
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
        Me._lblFormLabel_1.Location = New System.Drawing.Point(16, 64)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(81, 13)
        Me._lblFormLabel_1.TabIndex = 54
        Me._lblFormLabel_1.Text = "Deductions"
        '
        '_lblFormLabel_0
        '
        Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
        Me._lblFormLabel_0.Location = New System.Drawing.Point(16, 20)
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.Size = New System.Drawing.Size(81, 13)
        Me._lblFormLabel_0.TabIndex = 53
        Me._lblFormLabel_0.Text = "GROSS PAY"
        '
        'lblResultsGrossPay
        '
        Me.lblResultsGrossPay.BackColor = System.Drawing.SystemColors.Control
        Me.lblResultsGrossPay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResultsGrossPay.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResultsGrossPay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultsGrossPay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblResultsGrossPay.Location = New System.Drawing.Point(16, 39)
        Me.lblResultsGrossPay.Name = "lblResultsGrossPay"
        Me.lblResultsGrossPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResultsGrossPay.Size = New System.Drawing.Size(161, 19)
        Me.lblResultsGrossPay.TabIndex = 34
        Me.lblResultsGrossPay.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdCarryForward
        '
        Me.cmdCarryForward.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCarryForward.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCarryForward.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCarryForward.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCarryForward.Location = New System.Drawing.Point(62, 412)
        Me.cmdCarryForward.Name = "cmdCarryForward"
        Me.cmdCarryForward.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCarryForward.Size = New System.Drawing.Size(65, 29)
        Me.cmdCarryForward.TabIndex = 48
        Me.cmdCarryForward.Text = "C/&Fwd"
        Me.cmdCarryForward.UseVisualStyleBackColor = False
        '
        'fraTreeView
        '
        Me.fraTreeView.BackColor = System.Drawing.SystemColors.Control
        Me.fraTreeView.Controls.Add(Me.tvwCompany)
        Me.fraTreeView.Controls.Add(Me.lblName)
        Me.fraTreeView.Controls.Add(Me.lblRecordsRemaining)
        Me.fraTreeView.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTreeView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTreeView.Location = New System.Drawing.Point(8, 40)
        Me.fraTreeView.Name = "fraTreeView"
        Me.fraTreeView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTreeView.Size = New System.Drawing.Size(433, 611)
        Me.fraTreeView.TabIndex = 50
        Me.fraTreeView.TabStop = False
        '
        'tvwCompany
        '
        Me.tvwCompany.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvwCompany.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvwCompany.HideSelection = False
        Me.tvwCompany.Location = New System.Drawing.Point(4, mint_RTI_UNPAID)
        Me.tvwCompany.Name = "tvwCompany"
        Me.tvwCompany.Size = New System.Drawing.Size(417, 569)
        Me.tvwCompany.TabIndex = 121
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.SystemColors.Control
        Me.lblName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblName.Location = New System.Drawing.Point(8, 16)
        Me.lblName.Name = "lblName"
        Me.lblName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblName.Size = New System.Drawing.Size(417, 17)
        Me.lblName.TabIndex = 120
        Me.lblName.Visible = False
        '
        'lblRecordsRemaining
        '
        Me.lblRecordsRemaining.BackColor = System.Drawing.SystemColors.Control
        Me.lblRecordsRemaining.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRecordsRemaining.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRecordsRemaining.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecordsRemaining.ForeColor = System.Drawing.Color.Black
        Me.lblRecordsRemaining.Location = New System.Drawing.Point(8, 584)
        Me.lblRecordsRemaining.Name = "lblRecordsRemaining"
        Me.lblRecordsRemaining.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRecordsRemaining.Size = New System.Drawing.Size(415, 21)
        Me.lblRecordsRemaining.TabIndex = 49
        Me.lblRecordsRemaining.Text = "Records Remaining"
        Me.lblRecordsRemaining.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'fraSelection
        '
        Me.fraSelection.BackColor = System.Drawing.SystemColors.Control
        Me.fraSelection.Controls.Add(Me.cmdPrevious)
        Me.fraSelection.Controls.Add(Me.txtCompany)
        Me.fraSelection.Controls.Add(Me.cmdClearSearch)
        Me.fraSelection.Controls.Add(Me.cmdNewEmployee)
        Me.fraSelection.Controls.Add(Me.cboCompany)
        Me.fraSelection.Controls.Add(Me.cboSearchField)
        Me.fraSelection.Controls.Add(Me.cboSearchComparison)
        Me.fraSelection.Controls.Add(Me.txtSearchString)
        Me.fraSelection.Controls.Add(Me.cmdSearch)
        Me.fraSelection.Controls.Add(Me.cmdDisplayOptions)
        Me.fraSelection.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSelection.Location = New System.Drawing.Point(8, -2)
        Me.fraSelection.Name = "fraSelection"
        Me.fraSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSelection.Size = New System.Drawing.Size(993, 41)
        Me.fraSelection.TabIndex = 77
        Me.fraSelection.TabStop = False
        '
        'cmdPrevious
        '
        Me.cmdPrevious.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrevious.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrevious.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrevious.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrevious.Location = New System.Drawing.Point(889, mint_RTI_UNPAID)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrevious.Size = New System.Drawing.Size(25, 25)
        Me.cmdPrevious.TabIndex = 110
        Me.cmdPrevious.Text = "<"
        Me.cmdPrevious.UseVisualStyleBackColor = False
        Me.cmdPrevious.Visible = False
        '
        'txtCompany
        '
        Me.txtCompany.AcceptsReturn = True
        Me.txtCompany.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompany.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompany.Location = New System.Drawing.Point(4, mint_RTI_UNPAID)
        Me.txtCompany.MaxLength = 0
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompany.Size = New System.Drawing.Size(409, 20)
        Me.txtCompany.TabIndex = 109
        '
        'cmdNewEmployee
        '
        Me.cmdNewEmployee.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNewEmployee.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNewEmployee.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNewEmployee.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNewEmployee.Location = New System.Drawing.Point(419, mint_RTI_ON)
        Me.cmdNewEmployee.Name = "cmdNewEmployee"
        Me.cmdNewEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNewEmployee.Size = New System.Drawing.Size(90, 25)
        Me.cmdNewEmployee.TabIndex = 1
        Me.cmdNewEmployee.Text = "&New Employee"
        Me.cmdNewEmployee.UseVisualStyleBackColor = False
        '
        'cboCompany
        '
        Me.cboCompany.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCompany.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCompany.Location = New System.Drawing.Point(6, mint_RTI_UNPAID)
        Me.cboCompany.Name = "cboCompany"
        Me.cboCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCompany.Size = New System.Drawing.Size(407, 22)
        Me.cboCompany.TabIndex = 0
        '
        'cboSearchField
        '
        Me.cboSearchField.BackColor = System.Drawing.SystemColors.Window
        Me.cboSearchField.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSearchField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchField.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSearchField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSearchField.Location = New System.Drawing.Point(608, mint_RTI_UNPAID)
        Me.cboSearchField.Name = "cboSearchField"
        Me.cboSearchField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSearchField.Size = New System.Drawing.Size(89, 22)
        Me.cboSearchField.TabIndex = 3
        '
        'cboSearchComparison
        '
        Me.cboSearchComparison.BackColor = System.Drawing.SystemColors.Window
        Me.cboSearchComparison.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSearchComparison.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchComparison.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSearchComparison.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSearchComparison.Location = New System.Drawing.Point(699, mint_RTI_UNPAID)
        Me.cboSearchComparison.Name = "cboSearchComparison"
        Me.cboSearchComparison.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSearchComparison.Size = New System.Drawing.Size(89, 22)
        Me.cboSearchComparison.TabIndex = 4
        '
        'txtSearchString
        '
        Me.txtSearchString.AcceptsReturn = True
        Me.txtSearchString.BackColor = System.Drawing.SystemColors.Window
        Me.txtSearchString.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSearchString.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearchString.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSearchString.Location = New System.Drawing.Point(794, mint_RTI_UNPAID)
        Me.txtSearchString.MaxLength = 0
        Me.txtSearchString.Name = "txtSearchString"
        Me.txtSearchString.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSearchString.Size = New System.Drawing.Size(89, 20)
        Me.txtSearchString.TabIndex = 5
        '
        'cmdSearch
        '
        Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSearch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSearch.Location = New System.Drawing.Point(895, mint_RTI_UNPAID)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearch.Size = New System.Drawing.Size(50, 25)
        Me.cmdSearch.TabIndex = 6
        Me.cmdSearch.Text = "Search"
        Me.cmdSearch.UseVisualStyleBackColor = False
        '
        'cmdDisplayOptions
        '
        Me.cmdDisplayOptions.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDisplayOptions.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDisplayOptions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDisplayOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDisplayOptions.Location = New System.Drawing.Point(511, mint_RTI_ON)
        Me.cmdDisplayOptions.Name = "cmdDisplayOptions"
        Me.cmdDisplayOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDisplayOptions.Size = New System.Drawing.Size(93, 25)
        Me.cmdDisplayOptions.TabIndex = 2
        Me.cmdDisplayOptions.Text = "&User Options"
        Me.cmdDisplayOptions.UseVisualStyleBackColor = False
        '
        'lblMode
        '
        Me.lblMode.BackColor = System.Drawing.SystemColors.Control
        Me.lblMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMode.Location = New System.Drawing.Point(824, 96)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMode.Size = New System.Drawing.Size(162, 29)
        Me.lblMode.TabIndex = 108
        Me.lblMode.Text = "Calculator Mode"
        '
        'lblModeDescription
        '
        Me.lblModeDescription.BackColor = System.Drawing.SystemColors.Control
        Me.lblModeDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModeDescription.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModeDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblModeDescription.Location = New System.Drawing.Point(824, 136)
        Me.lblModeDescription.Name = "lblModeDescription"
        Me.lblModeDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModeDescription.Size = New System.Drawing.Size(161, 189)
        Me.lblModeDescription.TabIndex = 107
        Me.lblModeDescription.Text = "In Calculator Mode only saved calculations can be accessed. To process employee i" & _
            "nformation select Payroll Mode."
        '
        'ilsTreeView
        '
        Me.ilsTreeView.ImageStream = CType(resources.GetObject("ilsTreeView.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilsTreeView.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ilsTreeView.Images.SetKeyName(0, "Unprocessed")
        Me.ilsTreeView.Images.SetKeyName(1, "OpenandNotPaid")
        Me.ilsTreeView.Images.SetKeyName(2, "OpenandPaid")
        Me.ilsTreeView.Images.SetKeyName(3, "Closed")
        Me.ilsTreeView.Images.SetKeyName(4, "TALMEVIK")
        Me.ilsTreeView.Images.SetKeyName(5, "DD")
        Me.ilsTreeView.Images.SetKeyName(6, "Beldenex")
        Me.ilsTreeView.Images.SetKeyName(7, "Galralia")
        Me.ilsTreeView.Images.SetKeyName(8, "Level")
        Me.ilsTreeView.Images.SetKeyName(9, "")
        Me.ilsTreeView.Images.SetKeyName(mint_RTI_OFF, "RTI+OFF.ico")
        Me.ilsTreeView.Images.SetKeyName(mint_RTI_ON, "RTI+ON.ico")
        Me.ilsTreeView.Images.SetKeyName(mint_RTI_UNPAID, "UnpaidRTI.ico")
        '
        'cmdRTI
        '
        Me.cmdRTI.Location = New System.Drawing.Point(828, 452)
        Me.cmdRTI.Name = "cmdRTI"
        Me.cmdRTI.Size = New System.Drawing.Size(103, 29)
        Me.cmdRTI.TabIndex = 125
        Me.cmdRTI.Text = "Run P32 Report"
        Me.cmdRTI.UseVisualStyleBackColor = True
        '
        'lblWarning
        '
        Me.lblWarning.BackColor = System.Drawing.SystemColors.Control
        Me.lblWarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.Location = New System.Drawing.Point(825, 375)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning.Size = New System.Drawing.Size(169, 65)
        Me.lblWarning.TabIndex = 124
        Me.lblWarning.Text = "The HMRC Remittance report (P32) needs to be run for this company"
        '
        'fraReprocess
        '
        Me.fraReprocess.Controls.Add(Me.chkChargable)
        Me.fraReprocess.Controls.Add(Me.rbBureauAdministrationError)
        Me.fraReprocess.Controls.Add(Me.rbCustomerError)
        Me.fraReprocess.Location = New System.Drawing.Point(448, 497)
        Me.fraReprocess.Name = "fraReprocess"
        Me.fraReprocess.Size = New System.Drawing.Size(361, 108)
        Me.fraReprocess.TabIndex = 126
        Me.fraReprocess.TabStop = False
        Me.fraReprocess.Text = "Re-processing Reason"
        Me.fraReprocess.Visible = False
        '
        'chkChargable
        '
        Me.chkChargable.AutoSize = True
        Me.chkChargable.Location = New System.Drawing.Point(31, 76)
        Me.chkChargable.Name = "chkChargable"
        Me.chkChargable.Size = New System.Drawing.Size(75, 17)
        Me.chkChargable.TabIndex = 2
        Me.chkChargable.Text = "Chargable"
        Me.chkChargable.UseVisualStyleBackColor = True
        '
        'rbBureauAdministrationError
        '
        Me.rbBureauAdministrationError.AutoSize = True
        Me.rbBureauAdministrationError.Checked = True
        Me.rbBureauAdministrationError.Location = New System.Drawing.Point(mint_RTI_UNPAID, 23)
        Me.rbBureauAdministrationError.Name = "rbBureauAdministrationError"
        Me.rbBureauAdministrationError.Size = New System.Drawing.Size(157, 17)
        Me.rbBureauAdministrationError.TabIndex = 1
        Me.rbBureauAdministrationError.TabStop = True
        Me.rbBureauAdministrationError.Text = "Bureau Administration Error"
        Me.rbBureauAdministrationError.UseVisualStyleBackColor = True
        '
        'rbCustomerError
        '
        Me.rbCustomerError.AutoSize = True
        Me.rbCustomerError.Location = New System.Drawing.Point(mint_RTI_UNPAID, 49)
        Me.rbCustomerError.Name = "rbCustomerError"
        Me.rbCustomerError.Size = New System.Drawing.Size(98, 17)
        Me.rbCustomerError.TabIndex = 0
        Me.rbCustomerError.TabStop = True
        Me.rbCustomerError.Text = "Customer Error"
        Me.rbCustomerError.UseVisualStyleBackColor = True
        '
        'lblTestMode
        '
        Me.lblTestMode.AutoSize = True
        Me.lblTestMode.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTestMode.ForeColor = System.Drawing.Color.Red
        Me.lblTestMode.Location = New System.Drawing.Point(825, 338)
        Me.lblTestMode.Name = "lblTestMode"
        Me.lblTestMode.Size = New System.Drawing.Size(87, 19)
        Me.lblTestMode.TabIndex = 127
        Me.lblTestMode.Text = "Test Mode"
        Me.lblTestMode.Visible = False
        '
        'frmMain
        '
        Me.AcceptButton = Me.cmdCalculate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdPrintP45
        Me.ClientSize = New System.Drawing.Size(1013, 662)
        Me.ControlBox = False
        Me.Controls.Add(Me.fraReprocess)
        Me.Controls.Add(Me.fraCalculations)
        Me.Controls.Add(Me.fraP45Check)
        Me.Controls.Add(Me.cmdQPay)
        Me.Controls.Add(Me.cmdCyneTec)
        Me.Controls.Add(Me.fraTreeView)
        Me.Controls.Add(Me.fraSelection)
        Me.Controls.Add(Me.fraResults)
        Me.Controls.Add(Me.lblMode)
        Me.Controls.Add(Me.lblModeDescription)
        Me.Controls.Add(Me.cmdRTI)
        Me.Controls.Add(Me.lblTestMode)
        Me.Controls.Add(Me.lblWarning)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = mstr_MODULE_NAME
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Payroll Processing..."
        Me.fraCalculations.ResumeLayout(False)
        Me.fraNIC.ResumeLayout(False)
        Me.fraNIC.PerformLayout()
        Me.fraBFPayAndTax.ResumeLayout(False)
        Me.fraThisEmployment.ResumeLayout(False)
        Me.fraThisEmployment.PerformLayout()
        Me.fraP45.ResumeLayout(False)
        Me.fraP45.PerformLayout()
        Me.fraTax.ResumeLayout(False)
        Me.fraTax.PerformLayout()
        Me.fraAddsDeds.ResumeLayout(False)
        Me.fraAddsDeds.PerformLayout()
        Me.fraP45Check.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.fraResults.ResumeLayout(False)
        Me.fraResults.PerformLayout()
        Me.fraReports.ResumeLayout(False)
        Me.fraTreeView.ResumeLayout(False)
        Me.fraSelection.ResumeLayout(False)
        Me.fraSelection.PerformLayout()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraReprocess.ResumeLayout(False)
        Me.fraReprocess.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
