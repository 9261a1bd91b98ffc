Partial Friend Class frmEmployeeBF
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtPayrollID = New System.Windows.Forms.TextBox()
        Me.cboEmployee = New System.Windows.Forms.ComboBox()
        Me.cboStaffNumber = New System.Windows.Forms.ComboBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.fraBF = New System.Windows.Forms.Panel()
        Me.fraPayrollID = New System.Windows.Forms.GroupBox()
        Me.lblPayrollID = New System.Windows.Forms.Label()
        Me.radPayrollIDNo = New System.Windows.Forms.RadioButton()
        Me.radPayrollIDYes = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.txtHolCreditsAccrued = New System.Windows.Forms.TextBox()
        Me.txtHolCreditsTaken = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdUnlock = New System.Windows.Forms.Button()
        Me.fraThisEmployment = New System.Windows.Forms.GroupBox()
        Me.txtTaxableBenefits = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFreePay = New System.Windows.Forms.TextBox()
        Me.txtGrossPay = New System.Windows.Forms.TextBox()
        Me.txtTaxPaid = New System.Windows.Forms.TextBox()
        Me.txtNetPay = New System.Windows.Forms.TextBox()
        Me.txtTaxGrs = New System.Windows.Forms.TextBox()
        Me._lblFormLabel_2 = New System.Windows.Forms.Label()
        Me._lblFormLabel_74 = New System.Windows.Forms.Label()
        Me._lblFormLabel_75 = New System.Windows.Forms.Label()
        Me._lblFormLabel_93 = New System.Windows.Forms.Label()
        Me._lblFormLabel_114 = New System.Windows.Forms.Label()
        Me.cboTaxPeriod = New System.Windows.Forms.ComboBox()
        Me.fraNationalInsurance = New System.Windows.Forms.GroupBox()
        Me.cmdLELtoPTEarnAvail = New System.Windows.Forms.Button()
        Me.txtSTtoUEL2 = New System.Windows.Forms.TextBox()
        Me.txtSTtoUEL1 = New System.Windows.Forms.TextBox()
        Me.txtSTtoUEL0 = New System.Windows.Forms.TextBox()
        Me.txtPTtoST2 = New System.Windows.Forms.TextBox()
        Me.txtPTtoST1 = New System.Windows.Forms.TextBox()
        Me.txtPTtoST0 = New System.Windows.Forms.TextBox()
        Me.txtLELtoPT2 = New System.Windows.Forms.TextBox()
        Me.txtLELtoPT1 = New System.Windows.Forms.TextBox()
        Me.txtLELtoPT0 = New System.Windows.Forms.TextBox()
        Me.lblBand4 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblBand3 = New System.Windows.Forms.Label()
        Me.lblBand2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAboveUEL2 = New System.Windows.Forms.TextBox()
        Me.txtAboveUEL1 = New System.Windows.Forms.TextBox()
        Me.txtAboveUEL0 = New System.Windows.Forms.TextBox()
        Me.txtUptoLEL2 = New System.Windows.Forms.TextBox()
        Me.cboNICode0 = New System.Windows.Forms.ComboBox()
        Me.cboNICode1 = New System.Windows.Forms.ComboBox()
        Me.cboNICode2 = New System.Windows.Forms.ComboBox()
        Me.txtUptoLEL0 = New System.Windows.Forms.TextBox()
        Me.txtUptoLEL1 = New System.Windows.Forms.TextBox()
        Me._txtLELtoET_0 = New System.Windows.Forms.TextBox()
        Me._txtLELtoET_1 = New System.Windows.Forms.TextBox()
        Me._txtLELtoET_2 = New System.Windows.Forms.TextBox()
        Me._txtETtoUAP_0 = New System.Windows.Forms.TextBox()
        Me._txtETtoUAP_1 = New System.Windows.Forms.TextBox()
        Me._txtETtoUAP_2 = New System.Windows.Forms.TextBox()
        Me.txtTotalNI0 = New System.Windows.Forms.TextBox()
        Me.txtTotalNI1 = New System.Windows.Forms.TextBox()
        Me.txtTotalNI2 = New System.Windows.Forms.TextBox()
        Me.txtEeNI0 = New System.Windows.Forms.TextBox()
        Me.txtEeNI1 = New System.Windows.Forms.TextBox()
        Me.txtEeNI2 = New System.Windows.Forms.TextBox()
        Me.txtErNI0 = New System.Windows.Forms.TextBox()
        Me.txtErNI1 = New System.Windows.Forms.TextBox()
        Me.txtErNI2 = New System.Windows.Forms.TextBox()
        Me._txtEmployerNI_0 = New System.Windows.Forms.TextBox()
        Me._txtEmployerNI_1 = New System.Windows.Forms.TextBox()
        Me._txtEmployerNI_2 = New System.Windows.Forms.TextBox()
        Me._txtPKEmployeeBFNI_0 = New System.Windows.Forms.TextBox()
        Me._txtPKEmployeeBFNI_1 = New System.Windows.Forms.TextBox()
        Me._txtPKEmployeeBFNI_2 = New System.Windows.Forms.TextBox()
        Me.frmPaidRecaim = New System.Windows.Forms.GroupBox()
        Me.txtShPP = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtOSPP = New System.Windows.Forms.TextBox()
        Me.txtSMPPaid = New System.Windows.Forms.TextBox()
        Me.txtSAPPaid = New System.Windows.Forms.TextBox()
        Me._lblFormLabel_103 = New System.Windows.Forms.Label()
        Me._lblFormLabel_104 = New System.Windows.Forms.Label()
        Me._lblFormLabel_105 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtRounding = New System.Windows.Forms.TextBox()
        Me.txtStudentLoan = New System.Windows.Forms.TextBox()
        Me._lblFormLabel_82 = New System.Windows.Forms.Label()
        Me.lblBFTaxWM = New System.Windows.Forms.Label()
        Me.lblEmployee = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboNICode = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtAboveUEL = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtETtoUAP = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtEmployeeNI = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtEmployerNI = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtLELtoET = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtPKEmployeeBFNI = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtTotalNI = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtUAPtoUEL = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtUptoLEL = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.fraBF.SuspendLayout
        Me.fraPayrollID.SuspendLayout
        Me.Frame1.SuspendLayout
        Me.fraThisEmployment.SuspendLayout
        Me.fraNationalInsurance.SuspendLayout
        Me.frmPaidRecaim.SuspendLayout
        Me.Frame4.SuspendLayout
        CType(Me.cboNICode,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.lblFormLabel,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtAboveUEL,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtETtoUAP,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtEmployeeNI,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtEmployerNI,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtLELtoET,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtPKEmployeeBFNI,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtTotalNI,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtUAPtoUEL,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtUptoLEL,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'txtPayrollID
        '
        Me.txtPayrollID.AcceptsReturn = true
        Me.txtPayrollID.BackColor = System.Drawing.SystemColors.Window
        Me.txtPayrollID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPayrollID.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPayrollID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPayrollID.Location = New System.Drawing.Point(22, 113)
        Me.txtPayrollID.MaxLength = 35
        Me.txtPayrollID.Name = "txtPayrollID"
        Me.txtPayrollID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPayrollID.Size = New System.Drawing.Size(260, 20)
        Me.txtPayrollID.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtPayrollID, "This is used by HMRC to distiguish between employee employments within a single e"& _ 
        "mployer, or to identify an employee with no NINO")
        Me.txtPayrollID.Visible = false
        '
        'cboEmployee
        '
        Me.cboEmployee.BackColor = System.Drawing.SystemColors.Window
        Me.cboEmployee.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEmployee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmployee.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmployee.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEmployee.Location = New System.Drawing.Point(120, 8)
        Me.cboEmployee.Name = "cboEmployee"
        Me.cboEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEmployee.Size = New System.Drawing.Size(214, 22)
        Me.cboEmployee.TabIndex = 0
        '
        'cboStaffNumber
        '
        Me.cboStaffNumber.BackColor = System.Drawing.SystemColors.Window
        Me.cboStaffNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStaffNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStaffNumber.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStaffNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStaffNumber.Location = New System.Drawing.Point(400, 8)
        Me.cboStaffNumber.Name = "cboStaffNumber"
        Me.cboStaffNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStaffNumber.Size = New System.Drawing.Size(214, 22)
        Me.cboStaffNumber.TabIndex = 1
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = false
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(669, 464)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(65, 33)
        Me.cmdSave.TabIndex = 52
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = false
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.CausesValidation = false
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(597, 464)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(65, 33)
        Me.cmdClose.TabIndex = 53
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = false
        '
        'fraBF
        '
        Me.fraBF.BackColor = System.Drawing.SystemColors.Control
        Me.fraBF.Controls.Add(Me.fraPayrollID)
        Me.fraBF.Controls.Add(Me.Frame1)
        Me.fraBF.Controls.Add(Me.cmdUnlock)
        Me.fraBF.Controls.Add(Me.cmdSave)
        Me.fraBF.Controls.Add(Me.cmdClose)
        Me.fraBF.Controls.Add(Me.fraThisEmployment)
        Me.fraBF.Controls.Add(Me.cboTaxPeriod)
        Me.fraBF.Controls.Add(Me.fraNationalInsurance)
        Me.fraBF.Controls.Add(Me.frmPaidRecaim)
        Me.fraBF.Controls.Add(Me.Frame4)
        Me.fraBF.Controls.Add(Me.lblBFTaxWM)
        Me.fraBF.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraBF.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBF.Location = New System.Drawing.Point(16, 40)
        Me.fraBF.Name = "fraBF"
        Me.fraBF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBF.Size = New System.Drawing.Size(743, 500)
        Me.fraBF.TabIndex = 47
        Me.fraBF.Text = "Frame8"
        '
        'fraPayrollID
        '
        Me.fraPayrollID.BackColor = System.Drawing.SystemColors.Control
        Me.fraPayrollID.Controls.Add(Me.txtPayrollID)
        Me.fraPayrollID.Controls.Add(Me.lblPayrollID)
        Me.fraPayrollID.Controls.Add(Me.radPayrollIDNo)
        Me.fraPayrollID.Controls.Add(Me.radPayrollIDYes)
        Me.fraPayrollID.Controls.Add(Me.Label14)
        Me.fraPayrollID.Controls.Add(Me.Label13)
        Me.fraPayrollID.Enabled = false
        Me.fraPayrollID.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPayrollID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPayrollID.Location = New System.Drawing.Point(7, 32)
        Me.fraPayrollID.Name = "fraPayrollID"
        Me.fraPayrollID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayrollID.Size = New System.Drawing.Size(356, 145)
        Me.fraPayrollID.TabIndex = 71
        Me.fraPayrollID.TabStop = false
        Me.fraPayrollID.Text = "Payroll ID"
        '
        'lblPayrollID
        '
        Me.lblPayrollID.BackColor = System.Drawing.SystemColors.Control
        Me.lblPayrollID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayrollID.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayrollID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPayrollID.Location = New System.Drawing.Point(22, 92)
        Me.lblPayrollID.Name = "lblPayrollID"
        Me.lblPayrollID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPayrollID.Size = New System.Drawing.Size(117, 17)
        Me.lblPayrollID.TabIndex = 1112
        Me.lblPayrollID.Text = "HMRC Payroll ID"
        Me.lblPayrollID.Visible = false
        '
        'radPayrollIDNo
        '
        Me.radPayrollIDNo.AutoSize = true
        Me.radPayrollIDNo.Location = New System.Drawing.Point(79, 67)
        Me.radPayrollIDNo.Name = "radPayrollIDNo"
        Me.radPayrollIDNo.Size = New System.Drawing.Size(38, 18)
        Me.radPayrollIDNo.TabIndex = 5
        Me.radPayrollIDNo.TabStop = true
        Me.radPayrollIDNo.Text = "No"
        Me.radPayrollIDNo.UseVisualStyleBackColor = true
        '
        'radPayrollIDYes
        '
        Me.radPayrollIDYes.AutoSize = true
        Me.radPayrollIDYes.Location = New System.Drawing.Point(22, 67)
        Me.radPayrollIDYes.Name = "radPayrollIDYes"
        Me.radPayrollIDYes.Size = New System.Drawing.Size(44, 18)
        Me.radPayrollIDYes.TabIndex = 4
        Me.radPayrollIDYes.TabStop = true
        Me.radPayrollIDYes.Text = "Yes"
        Me.radPayrollIDYes.UseVisualStyleBackColor = true
        '
        'Label14
        '
        Me.Label14.AutoSize = true
        Me.Label14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Italic)
        Me.Label14.Location = New System.Drawing.Point(22, 42)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(287, 14)
        Me.Label14.TabIndex = 104
        Me.Label14.Text = "You should be able to find this on your old payroll system"
        '
        'Label13
        '
        Me.Label13.AutoSize = true
        Me.Label13.Location = New System.Drawing.Point(22, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(233, 14)
        Me.Label13.TabIndex = 103
        Me.Label13.Text = "Do you know this employee's HMRC Payroll ID?"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtHolCreditsAccrued)
        Me.Frame1.Controls.Add(Me.txtHolCreditsTaken)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(375, 386)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(361, 73)
        Me.Frame1.TabIndex = 500
        Me.Frame1.TabStop = false
        Me.Frame1.Text = "Holiday Credits"
        '
        'txtHolCreditsAccrued
        '
        Me.txtHolCreditsAccrued.AcceptsReturn = true
        Me.txtHolCreditsAccrued.BackColor = System.Drawing.SystemColors.Window
        Me.txtHolCreditsAccrued.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHolCreditsAccrued.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHolCreditsAccrued.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHolCreditsAccrued.Location = New System.Drawing.Point(176, 40)
        Me.txtHolCreditsAccrued.MaxLength = 12
        Me.txtHolCreditsAccrued.Name = "txtHolCreditsAccrued"
        Me.txtHolCreditsAccrued.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHolCreditsAccrued.Size = New System.Drawing.Size(73, 20)
        Me.txtHolCreditsAccrued.TabIndex = 51
        Me.txtHolCreditsAccrued.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHolCreditsTaken
        '
        Me.txtHolCreditsTaken.AcceptsReturn = true
        Me.txtHolCreditsTaken.BackColor = System.Drawing.SystemColors.Window
        Me.txtHolCreditsTaken.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHolCreditsTaken.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHolCreditsTaken.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHolCreditsTaken.Location = New System.Drawing.Point(176, 16)
        Me.txtHolCreditsTaken.MaxLength = 12
        Me.txtHolCreditsTaken.Name = "txtHolCreditsTaken"
        Me.txtHolCreditsTaken.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHolCreditsTaken.Size = New System.Drawing.Size(73, 20)
        Me.txtHolCreditsTaken.TabIndex = 50
        Me.txtHolCreditsTaken.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(127, 17)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "Holiday Credits Accrued"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(121, 25)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "Holiday Credits Taken"
        '
        'cmdUnlock
        '
        Me.cmdUnlock.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUnlock.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUnlock.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUnlock.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUnlock.Location = New System.Drawing.Point(167, 5)
        Me.cmdUnlock.Name = "cmdUnlock"
        Me.cmdUnlock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUnlock.Size = New System.Drawing.Size(65, 27)
        Me.cmdUnlock.TabIndex = 3
        Me.cmdUnlock.Text = "&Unlock"
        Me.cmdUnlock.UseVisualStyleBackColor = false
        '
        'fraThisEmployment
        '
        Me.fraThisEmployment.BackColor = System.Drawing.SystemColors.Control
        Me.fraThisEmployment.Controls.Add(Me.txtTaxableBenefits)
        Me.fraThisEmployment.Controls.Add(Me.Label4)
        Me.fraThisEmployment.Controls.Add(Me.txtFreePay)
        Me.fraThisEmployment.Controls.Add(Me.txtGrossPay)
        Me.fraThisEmployment.Controls.Add(Me.txtTaxPaid)
        Me.fraThisEmployment.Controls.Add(Me.txtNetPay)
        Me.fraThisEmployment.Controls.Add(Me.txtTaxGrs)
        Me.fraThisEmployment.Controls.Add(Me._lblFormLabel_2)
        Me.fraThisEmployment.Controls.Add(Me._lblFormLabel_74)
        Me.fraThisEmployment.Controls.Add(Me._lblFormLabel_75)
        Me.fraThisEmployment.Controls.Add(Me._lblFormLabel_93)
        Me.fraThisEmployment.Controls.Add(Me._lblFormLabel_114)
        Me.fraThisEmployment.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraThisEmployment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraThisEmployment.Location = New System.Drawing.Point(7, 185)
        Me.fraThisEmployment.Name = "fraThisEmployment"
        Me.fraThisEmployment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraThisEmployment.Size = New System.Drawing.Size(356, 195)
        Me.fraThisEmployment.TabIndex = 50
        Me.fraThisEmployment.TabStop = false
        Me.fraThisEmployment.Text = "This Employment   "
        '
        'txtTaxableBenefits
        '
        Me.txtTaxableBenefits.AcceptsReturn = true
        Me.txtTaxableBenefits.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaxableBenefits.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaxableBenefits.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxableBenefits.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaxableBenefits.Location = New System.Drawing.Point(145, 42)
        Me.txtTaxableBenefits.MaxLength = 20
        Me.txtTaxableBenefits.Name = "txtTaxableBenefits"
        Me.txtTaxableBenefits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaxableBenefits.Size = New System.Drawing.Size(137, 20)
        Me.txtTaxableBenefits.TabIndex = 8
        Me.txtTaxableBenefits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(31, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(100, 17)
        Me.Label4.TabIndex = 102
        Me.Label4.Text = "Taxable Benefits"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtFreePay
        '
        Me.txtFreePay.AcceptsReturn = true
        Me.txtFreePay.BackColor = System.Drawing.SystemColors.Window
        Me.txtFreePay.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFreePay.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFreePay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFreePay.Location = New System.Drawing.Point(145, 146)
        Me.txtFreePay.MaxLength = 20
        Me.txtFreePay.Name = "txtFreePay"
        Me.txtFreePay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFreePay.Size = New System.Drawing.Size(137, 20)
        Me.txtFreePay.TabIndex = 12
        Me.txtFreePay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGrossPay
        '
        Me.txtGrossPay.AcceptsReturn = true
        Me.txtGrossPay.BackColor = System.Drawing.SystemColors.Window
        Me.txtGrossPay.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGrossPay.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrossPay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGrossPay.Location = New System.Drawing.Point(145, 17)
        Me.txtGrossPay.MaxLength = 20
        Me.txtGrossPay.Name = "txtGrossPay"
        Me.txtGrossPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGrossPay.Size = New System.Drawing.Size(137, 20)
        Me.txtGrossPay.TabIndex = 7
        Me.txtGrossPay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxPaid
        '
        Me.txtTaxPaid.AcceptsReturn = true
        Me.txtTaxPaid.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaxPaid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaxPaid.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxPaid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaxPaid.Location = New System.Drawing.Point(145, 94)
        Me.txtTaxPaid.MaxLength = 20
        Me.txtTaxPaid.Name = "txtTaxPaid"
        Me.txtTaxPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaxPaid.Size = New System.Drawing.Size(137, 20)
        Me.txtTaxPaid.TabIndex = 10
        Me.txtTaxPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNetPay
        '
        Me.txtNetPay.AcceptsReturn = true
        Me.txtNetPay.BackColor = System.Drawing.SystemColors.Window
        Me.txtNetPay.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNetPay.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNetPay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNetPay.Location = New System.Drawing.Point(145, 120)
        Me.txtNetPay.MaxLength = 20
        Me.txtNetPay.Name = "txtNetPay"
        Me.txtNetPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNetPay.Size = New System.Drawing.Size(137, 20)
        Me.txtNetPay.TabIndex = 11
        Me.txtNetPay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxGrs
        '
        Me.txtTaxGrs.AcceptsReturn = true
        Me.txtTaxGrs.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaxGrs.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaxGrs.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxGrs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaxGrs.Location = New System.Drawing.Point(145, 68)
        Me.txtTaxGrs.MaxLength = 20
        Me.txtTaxGrs.Name = "txtTaxGrs"
        Me.txtTaxGrs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaxGrs.Size = New System.Drawing.Size(137, 20)
        Me.txtTaxGrs.TabIndex = 9
        Me.txtTaxGrs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblFormLabel_2
        '
        Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
        Me._lblFormLabel_2.Location = New System.Drawing.Point(72, 148)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(57, 17)
        Me._lblFormLabel_2.TabIndex = 71
        Me._lblFormLabel_2.Text = "Free Pay"
        Me._lblFormLabel_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_74
        '
        Me._lblFormLabel_74.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_74.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_74.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_74, CType(74, Short))
        Me._lblFormLabel_74.Location = New System.Drawing.Point(72, 20)
        Me._lblFormLabel_74.Name = "_lblFormLabel_74"
        Me._lblFormLabel_74.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_74.Size = New System.Drawing.Size(59, 17)
        Me._lblFormLabel_74.TabIndex = 67
        Me._lblFormLabel_74.Text = "Gross Pay"
        Me._lblFormLabel_74.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_75
        '
        Me._lblFormLabel_75.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_75.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_75.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_75, CType(75, Short))
        Me._lblFormLabel_75.Location = New System.Drawing.Point(72, 96)
        Me._lblFormLabel_75.Name = "_lblFormLabel_75"
        Me._lblFormLabel_75.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_75.Size = New System.Drawing.Size(57, 17)
        Me._lblFormLabel_75.TabIndex = 66
        Me._lblFormLabel_75.Text = "Tax Paid"
        Me._lblFormLabel_75.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_93
        '
        Me._lblFormLabel_93.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_93.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_93.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_93.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_93, CType(93, Short))
        Me._lblFormLabel_93.Location = New System.Drawing.Point(72, 122)
        Me._lblFormLabel_93.Name = "_lblFormLabel_93"
        Me._lblFormLabel_93.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_93.Size = New System.Drawing.Size(57, 17)
        Me._lblFormLabel_93.TabIndex = 65
        Me._lblFormLabel_93.Text = "Net Pay"
        Me._lblFormLabel_93.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_114
        '
        Me._lblFormLabel_114.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_114.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_114.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_114.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_114, CType(114, Short))
        Me._lblFormLabel_114.Location = New System.Drawing.Point(72, 70)
        Me._lblFormLabel_114.Name = "_lblFormLabel_114"
        Me._lblFormLabel_114.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_114.Size = New System.Drawing.Size(59, 17)
        Me._lblFormLabel_114.TabIndex = 64
        Me._lblFormLabel_114.Text = "Tax Grs"
        Me._lblFormLabel_114.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboTaxPeriod
        '
        Me.cboTaxPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.cboTaxPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTaxPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTaxPeriod.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTaxPeriod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTaxPeriod.ItemHeight = 14
        Me.cboTaxPeriod.Location = New System.Drawing.Point(120, 8)
        Me.cboTaxPeriod.Name = "cboTaxPeriod"
        Me.cboTaxPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTaxPeriod.Size = New System.Drawing.Size(41, 22)
        Me.cboTaxPeriod.TabIndex = 2
        '
        'fraNationalInsurance
        '
        Me.fraNationalInsurance.BackColor = System.Drawing.SystemColors.Control
        Me.fraNationalInsurance.Controls.Add(Me.cmdLELtoPTEarnAvail)
        Me.fraNationalInsurance.Controls.Add(Me.txtSTtoUEL2)
        Me.fraNationalInsurance.Controls.Add(Me.txtSTtoUEL1)
        Me.fraNationalInsurance.Controls.Add(Me.txtSTtoUEL0)
        Me.fraNationalInsurance.Controls.Add(Me.txtPTtoST2)
        Me.fraNationalInsurance.Controls.Add(Me.txtPTtoST1)
        Me.fraNationalInsurance.Controls.Add(Me.txtPTtoST0)
        Me.fraNationalInsurance.Controls.Add(Me.txtLELtoPT2)
        Me.fraNationalInsurance.Controls.Add(Me.txtLELtoPT1)
        Me.fraNationalInsurance.Controls.Add(Me.txtLELtoPT0)
        Me.fraNationalInsurance.Controls.Add(Me.lblBand4)
        Me.fraNationalInsurance.Controls.Add(Me.Label12)
        Me.fraNationalInsurance.Controls.Add(Me.Label11)
        Me.fraNationalInsurance.Controls.Add(Me.Label10)
        Me.fraNationalInsurance.Controls.Add(Me.Label9)
        Me.fraNationalInsurance.Controls.Add(Me.Label7)
        Me.fraNationalInsurance.Controls.Add(Me.Label6)
        Me.fraNationalInsurance.Controls.Add(Me.lblBand3)
        Me.fraNationalInsurance.Controls.Add(Me.lblBand2)
        Me.fraNationalInsurance.Controls.Add(Me.Label3)
        Me.fraNationalInsurance.Controls.Add(Me.txtAboveUEL2)
        Me.fraNationalInsurance.Controls.Add(Me.txtAboveUEL1)
        Me.fraNationalInsurance.Controls.Add(Me.txtAboveUEL0)
        Me.fraNationalInsurance.Controls.Add(Me.txtUptoLEL2)
        Me.fraNationalInsurance.Controls.Add(Me.cboNICode0)
        Me.fraNationalInsurance.Controls.Add(Me.cboNICode1)
        Me.fraNationalInsurance.Controls.Add(Me.cboNICode2)
        Me.fraNationalInsurance.Controls.Add(Me.txtUptoLEL0)
        Me.fraNationalInsurance.Controls.Add(Me.txtUptoLEL1)
        Me.fraNationalInsurance.Controls.Add(Me._txtLELtoET_0)
        Me.fraNationalInsurance.Controls.Add(Me._txtLELtoET_1)
        Me.fraNationalInsurance.Controls.Add(Me._txtLELtoET_2)
        Me.fraNationalInsurance.Controls.Add(Me._txtETtoUAP_0)
        Me.fraNationalInsurance.Controls.Add(Me._txtETtoUAP_1)
        Me.fraNationalInsurance.Controls.Add(Me._txtETtoUAP_2)
        Me.fraNationalInsurance.Controls.Add(Me.txtTotalNI0)
        Me.fraNationalInsurance.Controls.Add(Me.txtTotalNI1)
        Me.fraNationalInsurance.Controls.Add(Me.txtTotalNI2)
        Me.fraNationalInsurance.Controls.Add(Me.txtEeNI0)
        Me.fraNationalInsurance.Controls.Add(Me.txtEeNI1)
        Me.fraNationalInsurance.Controls.Add(Me.txtEeNI2)
        Me.fraNationalInsurance.Controls.Add(Me.txtErNI0)
        Me.fraNationalInsurance.Controls.Add(Me.txtErNI1)
        Me.fraNationalInsurance.Controls.Add(Me.txtErNI2)
        Me.fraNationalInsurance.Controls.Add(Me._txtEmployerNI_0)
        Me.fraNationalInsurance.Controls.Add(Me._txtEmployerNI_1)
        Me.fraNationalInsurance.Controls.Add(Me._txtEmployerNI_2)
        Me.fraNationalInsurance.Controls.Add(Me._txtPKEmployeeBFNI_0)
        Me.fraNationalInsurance.Controls.Add(Me._txtPKEmployeeBFNI_1)
        Me.fraNationalInsurance.Controls.Add(Me._txtPKEmployeeBFNI_2)
        Me.fraNationalInsurance.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraNationalInsurance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNationalInsurance.Location = New System.Drawing.Point(375, 32)
        Me.fraNationalInsurance.Name = "fraNationalInsurance"
        Me.fraNationalInsurance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNationalInsurance.Size = New System.Drawing.Size(361, 348)
        Me.fraNationalInsurance.TabIndex = 190
        Me.fraNationalInsurance.TabStop = false
        Me.fraNationalInsurance.Text = "National Insurance"
        '
        'cmdLELtoPTEarnAvail
        '
        Me.cmdLELtoPTEarnAvail.Enabled = false
        Me.cmdLELtoPTEarnAvail.Location = New System.Drawing.Point(11, 310)
        Me.cmdLELtoPTEarnAvail.Name = "cmdLELtoPTEarnAvail"
        Me.cmdLELtoPTEarnAvail.Size = New System.Drawing.Size(197, 27)
        Me.cmdLELtoPTEarnAvail.TabIndex = 49
        Me.cmdLELtoPTEarnAvail.Text = "Only LEL to PT Earnings available"
        Me.cmdLELtoPTEarnAvail.UseVisualStyleBackColor = true
        '
        'txtSTtoUEL2
        '
        Me.txtSTtoUEL2.AcceptsReturn = true
        Me.txtSTtoUEL2.BackColor = System.Drawing.SystemColors.Window
        Me.txtSTtoUEL2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSTtoUEL2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSTtoUEL2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSTtoUEL2.Location = New System.Drawing.Point(272, 138)
        Me.txtSTtoUEL2.MaxLength = 12
        Me.txtSTtoUEL2.Name = "txtSTtoUEL2"
        Me.txtSTtoUEL2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSTtoUEL2.Size = New System.Drawing.Size(74, 20)
        Me.txtSTtoUEL2.TabIndex = 43
        Me.txtSTtoUEL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSTtoUEL1
        '
        Me.txtSTtoUEL1.AcceptsReturn = true
        Me.txtSTtoUEL1.BackColor = System.Drawing.SystemColors.Window
        Me.txtSTtoUEL1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSTtoUEL1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSTtoUEL1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSTtoUEL1.Location = New System.Drawing.Point(192, 138)
        Me.txtSTtoUEL1.MaxLength = 12
        Me.txtSTtoUEL1.Name = "txtSTtoUEL1"
        Me.txtSTtoUEL1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSTtoUEL1.Size = New System.Drawing.Size(74, 20)
        Me.txtSTtoUEL1.TabIndex = 33
        Me.txtSTtoUEL1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSTtoUEL0
        '
        Me.txtSTtoUEL0.AcceptsReturn = true
        Me.txtSTtoUEL0.BackColor = System.Drawing.SystemColors.Window
        Me.txtSTtoUEL0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSTtoUEL0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSTtoUEL0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSTtoUEL0.Location = New System.Drawing.Point(112, 138)
        Me.txtSTtoUEL0.MaxLength = 12
        Me.txtSTtoUEL0.Name = "txtSTtoUEL0"
        Me.txtSTtoUEL0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSTtoUEL0.Size = New System.Drawing.Size(74, 20)
        Me.txtSTtoUEL0.TabIndex = 23
        Me.txtSTtoUEL0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPTtoST2
        '
        Me.txtPTtoST2.AcceptsReturn = true
        Me.txtPTtoST2.BackColor = System.Drawing.SystemColors.Window
        Me.txtPTtoST2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPTtoST2.Enabled = false
        Me.txtPTtoST2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPTtoST2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPTtoST2.Location = New System.Drawing.Point(273, 111)
        Me.txtPTtoST2.MaxLength = 12
        Me.txtPTtoST2.Name = "txtPTtoST2"
        Me.txtPTtoST2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPTtoST2.Size = New System.Drawing.Size(74, 20)
        Me.txtPTtoST2.TabIndex = 42
        Me.txtPTtoST2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPTtoST1
        '
        Me.txtPTtoST1.AcceptsReturn = true
        Me.txtPTtoST1.BackColor = System.Drawing.SystemColors.Window
        Me.txtPTtoST1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPTtoST1.Enabled = false
        Me.txtPTtoST1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPTtoST1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPTtoST1.Location = New System.Drawing.Point(193, 111)
        Me.txtPTtoST1.MaxLength = 12
        Me.txtPTtoST1.Name = "txtPTtoST1"
        Me.txtPTtoST1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPTtoST1.Size = New System.Drawing.Size(74, 20)
        Me.txtPTtoST1.TabIndex = 32
        Me.txtPTtoST1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPTtoST0
        '
        Me.txtPTtoST0.AcceptsReturn = true
        Me.txtPTtoST0.BackColor = System.Drawing.SystemColors.Window
        Me.txtPTtoST0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPTtoST0.Enabled = false
        Me.txtPTtoST0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPTtoST0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPTtoST0.Location = New System.Drawing.Point(112, 111)
        Me.txtPTtoST0.MaxLength = 12
        Me.txtPTtoST0.Name = "txtPTtoST0"
        Me.txtPTtoST0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPTtoST0.Size = New System.Drawing.Size(74, 20)
        Me.txtPTtoST0.TabIndex = 22
        Me.txtPTtoST0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLELtoPT2
        '
        Me.txtLELtoPT2.AcceptsReturn = true
        Me.txtLELtoPT2.BackColor = System.Drawing.SystemColors.Window
        Me.txtLELtoPT2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLELtoPT2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLELtoPT2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLELtoPT2.Location = New System.Drawing.Point(273, 80)
        Me.txtLELtoPT2.MaxLength = 12
        Me.txtLELtoPT2.Name = "txtLELtoPT2"
        Me.txtLELtoPT2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLELtoPT2.Size = New System.Drawing.Size(74, 20)
        Me.txtLELtoPT2.TabIndex = 41
        Me.txtLELtoPT2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLELtoPT1
        '
        Me.txtLELtoPT1.AcceptsReturn = true
        Me.txtLELtoPT1.BackColor = System.Drawing.SystemColors.Window
        Me.txtLELtoPT1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLELtoPT1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLELtoPT1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLELtoPT1.Location = New System.Drawing.Point(193, 80)
        Me.txtLELtoPT1.MaxLength = 12
        Me.txtLELtoPT1.Name = "txtLELtoPT1"
        Me.txtLELtoPT1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLELtoPT1.Size = New System.Drawing.Size(74, 20)
        Me.txtLELtoPT1.TabIndex = 31
        Me.txtLELtoPT1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLELtoPT0
        '
        Me.txtLELtoPT0.AcceptsReturn = true
        Me.txtLELtoPT0.BackColor = System.Drawing.SystemColors.Window
        Me.txtLELtoPT0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLELtoPT0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLELtoPT0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLELtoPT0.Location = New System.Drawing.Point(112, 80)
        Me.txtLELtoPT0.MaxLength = 12
        Me.txtLELtoPT0.Name = "txtLELtoPT0"
        Me.txtLELtoPT0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLELtoPT0.Size = New System.Drawing.Size(74, 20)
        Me.txtLELtoPT0.TabIndex = 21
        Me.txtLELtoPT0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBand4
        '
        Me.lblBand4.AutoSize = true
        Me.lblBand4.Location = New System.Drawing.Point(34, 142)
        Me.lblBand4.Name = "lblBand4"
        Me.lblBand4.Size = New System.Drawing.Size(54, 14)
        Me.lblBand4.TabIndex = 494
        Me.lblBand4.Text = "ST to UEL"
        Me.lblBand4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = true
        Me.Label12.Location = New System.Drawing.Point(34, 282)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(0, 14)
        Me.Label12.TabIndex = 86
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.Location = New System.Drawing.Point(34, 198)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 14)
        Me.Label11.TabIndex = 85
        Me.Label11.Text = "Total NI "
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Location = New System.Drawing.Point(34, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 14)
        Me.Label10.TabIndex = 84
        Me.Label10.Text = "NI Code"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Location = New System.Drawing.Point(34, 254)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 14)
        Me.Label9.TabIndex = 83
        Me.Label9.Text = "Employer NI"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Location = New System.Drawing.Point(34, 226)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 14)
        Me.Label7.TabIndex = 82
        Me.Label7.Text = "Employee NI "
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Location = New System.Drawing.Point(34, 170)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 14)
        Me.Label6.TabIndex = 81
        Me.Label6.Text = "Above UEL"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBand3
        '
        Me.lblBand3.AutoSize = true
        Me.lblBand3.Enabled = false
        Me.lblBand3.Location = New System.Drawing.Point(34, 111)
        Me.lblBand3.Name = "lblBand3"
        Me.lblBand3.Size = New System.Drawing.Size(47, 14)
        Me.lblBand3.TabIndex = 80
        Me.lblBand3.Text = "PT to ST"
        Me.lblBand3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBand2
        '
        Me.lblBand2.AutoSize = true
        Me.lblBand2.Location = New System.Drawing.Point(34, 83)
        Me.lblBand2.Name = "lblBand2"
        Me.lblBand2.Size = New System.Drawing.Size(52, 14)
        Me.lblBand2.TabIndex = 79
        Me.lblBand2.Text = "LEL to PT"
        Me.lblBand2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(34, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 14)
        Me.Label3.TabIndex = 78
        Me.Label3.Text = "Up to LEL"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAboveUEL2
        '
        Me.txtAboveUEL2.AcceptsReturn = true
        Me.txtAboveUEL2.BackColor = System.Drawing.SystemColors.Window
        Me.txtAboveUEL2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAboveUEL2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAboveUEL2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUAPtoUEL.SetIndex(Me.txtAboveUEL2, CType(2, Short))
        Me.txtAboveUEL2.Location = New System.Drawing.Point(273, 164)
        Me.txtAboveUEL2.MaxLength = 12
        Me.txtAboveUEL2.Name = "txtAboveUEL2"
        Me.txtAboveUEL2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAboveUEL2.Size = New System.Drawing.Size(73, 20)
        Me.txtAboveUEL2.TabIndex = 44
        Me.txtAboveUEL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAboveUEL1
        '
        Me.txtAboveUEL1.AcceptsReturn = true
        Me.txtAboveUEL1.BackColor = System.Drawing.SystemColors.Window
        Me.txtAboveUEL1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAboveUEL1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAboveUEL1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUAPtoUEL.SetIndex(Me.txtAboveUEL1, CType(1, Short))
        Me.txtAboveUEL1.Location = New System.Drawing.Point(193, 164)
        Me.txtAboveUEL1.MaxLength = 12
        Me.txtAboveUEL1.Name = "txtAboveUEL1"
        Me.txtAboveUEL1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAboveUEL1.Size = New System.Drawing.Size(73, 20)
        Me.txtAboveUEL1.TabIndex = 34
        Me.txtAboveUEL1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAboveUEL0
        '
        Me.txtAboveUEL0.AcceptsReturn = true
        Me.txtAboveUEL0.BackColor = System.Drawing.SystemColors.Window
        Me.txtAboveUEL0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAboveUEL0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAboveUEL0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUAPtoUEL.SetIndex(Me.txtAboveUEL0, CType(0, Short))
        Me.txtAboveUEL0.Location = New System.Drawing.Point(113, 164)
        Me.txtAboveUEL0.MaxLength = 12
        Me.txtAboveUEL0.Name = "txtAboveUEL0"
        Me.txtAboveUEL0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAboveUEL0.Size = New System.Drawing.Size(73, 20)
        Me.txtAboveUEL0.TabIndex = 24
        Me.txtAboveUEL0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtUptoLEL2
        '
        Me.txtUptoLEL2.AcceptsReturn = true
        Me.txtUptoLEL2.BackColor = System.Drawing.SystemColors.Window
        Me.txtUptoLEL2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUptoLEL2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUptoLEL2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUptoLEL.SetIndex(Me.txtUptoLEL2, CType(2, Short))
        Me.txtUptoLEL2.Location = New System.Drawing.Point(273, 49)
        Me.txtUptoLEL2.MaxLength = 12
        Me.txtUptoLEL2.Name = "txtUptoLEL2"
        Me.txtUptoLEL2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUptoLEL2.Size = New System.Drawing.Size(74, 20)
        Me.txtUptoLEL2.TabIndex = 40
        Me.txtUptoLEL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboNICode0
        '
        Me.cboNICode0.BackColor = System.Drawing.SystemColors.Window
        Me.cboNICode0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNICode0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNICode0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNICode0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboNICode.SetIndex(Me.cboNICode0, CType(0, Short))
        Me.cboNICode0.Location = New System.Drawing.Point(113, 17)
        Me.cboNICode0.Name = "cboNICode0"
        Me.cboNICode0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNICode0.Size = New System.Drawing.Size(74, 22)
        Me.cboNICode0.TabIndex = 19
        '
        'cboNICode1
        '
        Me.cboNICode1.BackColor = System.Drawing.SystemColors.Window
        Me.cboNICode1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNICode1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNICode1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNICode1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboNICode.SetIndex(Me.cboNICode1, CType(1, Short))
        Me.cboNICode1.Location = New System.Drawing.Point(193, 17)
        Me.cboNICode1.Name = "cboNICode1"
        Me.cboNICode1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNICode1.Size = New System.Drawing.Size(74, 22)
        Me.cboNICode1.TabIndex = 29
        '
        'cboNICode2
        '
        Me.cboNICode2.BackColor = System.Drawing.SystemColors.Window
        Me.cboNICode2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNICode2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNICode2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNICode2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboNICode.SetIndex(Me.cboNICode2, CType(2, Short))
        Me.cboNICode2.Location = New System.Drawing.Point(273, 17)
        Me.cboNICode2.Name = "cboNICode2"
        Me.cboNICode2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNICode2.Size = New System.Drawing.Size(74, 22)
        Me.cboNICode2.TabIndex = 39
        '
        'txtUptoLEL0
        '
        Me.txtUptoLEL0.AcceptsReturn = true
        Me.txtUptoLEL0.BackColor = System.Drawing.SystemColors.Window
        Me.txtUptoLEL0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUptoLEL0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUptoLEL0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUptoLEL.SetIndex(Me.txtUptoLEL0, CType(0, Short))
        Me.txtUptoLEL0.Location = New System.Drawing.Point(113, 49)
        Me.txtUptoLEL0.MaxLength = 12
        Me.txtUptoLEL0.Name = "txtUptoLEL0"
        Me.txtUptoLEL0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUptoLEL0.Size = New System.Drawing.Size(74, 20)
        Me.txtUptoLEL0.TabIndex = 20
        Me.txtUptoLEL0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtUptoLEL1
        '
        Me.txtUptoLEL1.AcceptsReturn = true
        Me.txtUptoLEL1.BackColor = System.Drawing.SystemColors.Window
        Me.txtUptoLEL1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUptoLEL1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUptoLEL1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUptoLEL.SetIndex(Me.txtUptoLEL1, CType(1, Short))
        Me.txtUptoLEL1.Location = New System.Drawing.Point(193, 49)
        Me.txtUptoLEL1.MaxLength = 12
        Me.txtUptoLEL1.Name = "txtUptoLEL1"
        Me.txtUptoLEL1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUptoLEL1.Size = New System.Drawing.Size(74, 20)
        Me.txtUptoLEL1.TabIndex = 30
        Me.txtUptoLEL1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtLELtoET_0
        '
        Me._txtLELtoET_0.AcceptsReturn = true
        Me._txtLELtoET_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtLELtoET_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLELtoET_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLELtoET_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLELtoET.SetIndex(Me._txtLELtoET_0, CType(0, Short))
        Me._txtLELtoET_0.Location = New System.Drawing.Point(230, 313)
        Me._txtLELtoET_0.MaxLength = 12
        Me._txtLELtoET_0.Name = "_txtLELtoET_0"
        Me._txtLELtoET_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLELtoET_0.Size = New System.Drawing.Size(10, 20)
        Me._txtLELtoET_0.TabIndex = 220
        Me._txtLELtoET_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtLELtoET_0.Visible = false
        '
        '_txtLELtoET_1
        '
        Me._txtLELtoET_1.AcceptsReturn = true
        Me._txtLELtoET_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtLELtoET_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLELtoET_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLELtoET_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLELtoET.SetIndex(Me._txtLELtoET_1, CType(1, Short))
        Me._txtLELtoET_1.Location = New System.Drawing.Point(278, 313)
        Me._txtLELtoET_1.MaxLength = 12
        Me._txtLELtoET_1.Name = "_txtLELtoET_1"
        Me._txtLELtoET_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLELtoET_1.Size = New System.Drawing.Size(10, 20)
        Me._txtLELtoET_1.TabIndex = 320
        Me._txtLELtoET_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtLELtoET_1.Visible = false
        '
        '_txtLELtoET_2
        '
        Me._txtLELtoET_2.AcceptsReturn = true
        Me._txtLELtoET_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtLELtoET_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLELtoET_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLELtoET_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLELtoET.SetIndex(Me._txtLELtoET_2, CType(2, Short))
        Me._txtLELtoET_2.Location = New System.Drawing.Point(326, 313)
        Me._txtLELtoET_2.MaxLength = 12
        Me._txtLELtoET_2.Name = "_txtLELtoET_2"
        Me._txtLELtoET_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLELtoET_2.Size = New System.Drawing.Size(10, 20)
        Me._txtLELtoET_2.TabIndex = 420
        Me._txtLELtoET_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtLELtoET_2.Visible = false
        '
        '_txtETtoUAP_0
        '
        Me._txtETtoUAP_0.AcceptsReturn = true
        Me._txtETtoUAP_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtETtoUAP_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtETtoUAP_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtETtoUAP_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtETtoUAP.SetIndex(Me._txtETtoUAP_0, CType(0, Short))
        Me._txtETtoUAP_0.Location = New System.Drawing.Point(246, 313)
        Me._txtETtoUAP_0.MaxLength = 12
        Me._txtETtoUAP_0.Name = "_txtETtoUAP_0"
        Me._txtETtoUAP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtETtoUAP_0.Size = New System.Drawing.Size(10, 20)
        Me._txtETtoUAP_0.TabIndex = 230
        Me._txtETtoUAP_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtETtoUAP_0.Visible = false
        '
        '_txtETtoUAP_1
        '
        Me._txtETtoUAP_1.AcceptsReturn = true
        Me._txtETtoUAP_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtETtoUAP_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtETtoUAP_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtETtoUAP_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtETtoUAP.SetIndex(Me._txtETtoUAP_1, CType(1, Short))
        Me._txtETtoUAP_1.Location = New System.Drawing.Point(294, 313)
        Me._txtETtoUAP_1.MaxLength = 12
        Me._txtETtoUAP_1.Name = "_txtETtoUAP_1"
        Me._txtETtoUAP_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtETtoUAP_1.Size = New System.Drawing.Size(10, 20)
        Me._txtETtoUAP_1.TabIndex = 330
        Me._txtETtoUAP_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtETtoUAP_1.Visible = false
        '
        '_txtETtoUAP_2
        '
        Me._txtETtoUAP_2.AcceptsReturn = true
        Me._txtETtoUAP_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtETtoUAP_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtETtoUAP_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtETtoUAP_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtETtoUAP.SetIndex(Me._txtETtoUAP_2, CType(2, Short))
        Me._txtETtoUAP_2.Location = New System.Drawing.Point(342, 313)
        Me._txtETtoUAP_2.MaxLength = 12
        Me._txtETtoUAP_2.Name = "_txtETtoUAP_2"
        Me._txtETtoUAP_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtETtoUAP_2.Size = New System.Drawing.Size(10, 20)
        Me._txtETtoUAP_2.TabIndex = 430
        Me._txtETtoUAP_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtETtoUAP_2.Visible = false
        '
        'txtTotalNI0
        '
        Me.txtTotalNI0.AcceptsReturn = true
        Me.txtTotalNI0.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalNI0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalNI0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalNI0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAboveUEL.SetIndex(Me.txtTotalNI0, CType(0, Short))
        Me.txtTotalNI0.Location = New System.Drawing.Point(113, 192)
        Me.txtTotalNI0.MaxLength = 12
        Me.txtTotalNI0.Name = "txtTotalNI0"
        Me.txtTotalNI0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalNI0.Size = New System.Drawing.Size(74, 20)
        Me.txtTotalNI0.TabIndex = 25
        Me.txtTotalNI0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalNI1
        '
        Me.txtTotalNI1.AcceptsReturn = true
        Me.txtTotalNI1.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalNI1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalNI1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalNI1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAboveUEL.SetIndex(Me.txtTotalNI1, CType(1, Short))
        Me.txtTotalNI1.Location = New System.Drawing.Point(193, 192)
        Me.txtTotalNI1.MaxLength = 12
        Me.txtTotalNI1.Name = "txtTotalNI1"
        Me.txtTotalNI1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalNI1.Size = New System.Drawing.Size(74, 20)
        Me.txtTotalNI1.TabIndex = 35
        Me.txtTotalNI1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalNI2
        '
        Me.txtTotalNI2.AcceptsReturn = true
        Me.txtTotalNI2.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalNI2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalNI2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalNI2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAboveUEL.SetIndex(Me.txtTotalNI2, CType(2, Short))
        Me.txtTotalNI2.Location = New System.Drawing.Point(273, 192)
        Me.txtTotalNI2.MaxLength = 12
        Me.txtTotalNI2.Name = "txtTotalNI2"
        Me.txtTotalNI2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalNI2.Size = New System.Drawing.Size(74, 20)
        Me.txtTotalNI2.TabIndex = 45
        Me.txtTotalNI2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEeNI0
        '
        Me.txtEeNI0.AcceptsReturn = true
        Me.txtEeNI0.BackColor = System.Drawing.SystemColors.Window
        Me.txtEeNI0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEeNI0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEeNI0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalNI.SetIndex(Me.txtEeNI0, CType(0, Short))
        Me.txtEeNI0.Location = New System.Drawing.Point(113, 220)
        Me.txtEeNI0.MaxLength = 12
        Me.txtEeNI0.Name = "txtEeNI0"
        Me.txtEeNI0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEeNI0.Size = New System.Drawing.Size(74, 20)
        Me.txtEeNI0.TabIndex = 26
        Me.txtEeNI0.Tag = "TotalNI1"
        Me.txtEeNI0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEeNI1
        '
        Me.txtEeNI1.AcceptsReturn = true
        Me.txtEeNI1.BackColor = System.Drawing.SystemColors.Window
        Me.txtEeNI1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEeNI1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEeNI1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalNI.SetIndex(Me.txtEeNI1, CType(1, Short))
        Me.txtEeNI1.Location = New System.Drawing.Point(193, 220)
        Me.txtEeNI1.MaxLength = 12
        Me.txtEeNI1.Name = "txtEeNI1"
        Me.txtEeNI1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEeNI1.Size = New System.Drawing.Size(74, 20)
        Me.txtEeNI1.TabIndex = 36
        Me.txtEeNI1.Tag = "TotalNI2"
        Me.txtEeNI1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEeNI2
        '
        Me.txtEeNI2.AcceptsReturn = true
        Me.txtEeNI2.BackColor = System.Drawing.SystemColors.Window
        Me.txtEeNI2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEeNI2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEeNI2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalNI.SetIndex(Me.txtEeNI2, CType(2, Short))
        Me.txtEeNI2.Location = New System.Drawing.Point(273, 220)
        Me.txtEeNI2.MaxLength = 12
        Me.txtEeNI2.Name = "txtEeNI2"
        Me.txtEeNI2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEeNI2.Size = New System.Drawing.Size(74, 20)
        Me.txtEeNI2.TabIndex = 46
        Me.txtEeNI2.Tag = "TotalNI3"
        Me.txtEeNI2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtErNI0
        '
        Me.txtErNI0.AcceptsReturn = true
        Me.txtErNI0.BackColor = System.Drawing.SystemColors.Window
        Me.txtErNI0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtErNI0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtErNI0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployeeNI.SetIndex(Me.txtErNI0, CType(0, Short))
        Me.txtErNI0.Location = New System.Drawing.Point(113, 248)
        Me.txtErNI0.MaxLength = 12
        Me.txtErNI0.Name = "txtErNI0"
        Me.txtErNI0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtErNI0.Size = New System.Drawing.Size(74, 20)
        Me.txtErNI0.TabIndex = 27
        Me.txtErNI0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtErNI1
        '
        Me.txtErNI1.AcceptsReturn = true
        Me.txtErNI1.BackColor = System.Drawing.SystemColors.Window
        Me.txtErNI1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtErNI1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtErNI1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployeeNI.SetIndex(Me.txtErNI1, CType(1, Short))
        Me.txtErNI1.Location = New System.Drawing.Point(193, 248)
        Me.txtErNI1.MaxLength = 12
        Me.txtErNI1.Name = "txtErNI1"
        Me.txtErNI1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtErNI1.Size = New System.Drawing.Size(74, 20)
        Me.txtErNI1.TabIndex = 37
        Me.txtErNI1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtErNI2
        '
        Me.txtErNI2.AcceptsReturn = true
        Me.txtErNI2.BackColor = System.Drawing.SystemColors.Window
        Me.txtErNI2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtErNI2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtErNI2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployeeNI.SetIndex(Me.txtErNI2, CType(2, Short))
        Me.txtErNI2.Location = New System.Drawing.Point(273, 248)
        Me.txtErNI2.MaxLength = 12
        Me.txtErNI2.Name = "txtErNI2"
        Me.txtErNI2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtErNI2.Size = New System.Drawing.Size(74, 20)
        Me.txtErNI2.TabIndex = 47
        Me.txtErNI2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtEmployerNI_0
        '
        Me._txtEmployerNI_0.AcceptsReturn = true
        Me._txtEmployerNI_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtEmployerNI_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtEmployerNI_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtEmployerNI_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployerNI.SetIndex(Me._txtEmployerNI_0, CType(0, Short))
        Me._txtEmployerNI_0.Location = New System.Drawing.Point(113, 276)
        Me._txtEmployerNI_0.MaxLength = 12
        Me._txtEmployerNI_0.Name = "_txtEmployerNI_0"
        Me._txtEmployerNI_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtEmployerNI_0.Size = New System.Drawing.Size(74, 20)
        Me._txtEmployerNI_0.TabIndex = 28
        Me._txtEmployerNI_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtEmployerNI_0.Visible = false
        '
        '_txtEmployerNI_1
        '
        Me._txtEmployerNI_1.AcceptsReturn = true
        Me._txtEmployerNI_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtEmployerNI_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtEmployerNI_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtEmployerNI_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployerNI.SetIndex(Me._txtEmployerNI_1, CType(1, Short))
        Me._txtEmployerNI_1.Location = New System.Drawing.Point(193, 276)
        Me._txtEmployerNI_1.MaxLength = 12
        Me._txtEmployerNI_1.Name = "_txtEmployerNI_1"
        Me._txtEmployerNI_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtEmployerNI_1.Size = New System.Drawing.Size(74, 20)
        Me._txtEmployerNI_1.TabIndex = 38
        Me._txtEmployerNI_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtEmployerNI_1.Visible = false
        '
        '_txtEmployerNI_2
        '
        Me._txtEmployerNI_2.AcceptsReturn = true
        Me._txtEmployerNI_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtEmployerNI_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtEmployerNI_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtEmployerNI_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployerNI.SetIndex(Me._txtEmployerNI_2, CType(2, Short))
        Me._txtEmployerNI_2.Location = New System.Drawing.Point(273, 276)
        Me._txtEmployerNI_2.MaxLength = 12
        Me._txtEmployerNI_2.Name = "_txtEmployerNI_2"
        Me._txtEmployerNI_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtEmployerNI_2.Size = New System.Drawing.Size(74, 20)
        Me._txtEmployerNI_2.TabIndex = 48
        Me._txtEmployerNI_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtEmployerNI_2.Visible = false
        '
        '_txtPKEmployeeBFNI_0
        '
        Me._txtPKEmployeeBFNI_0.AcceptsReturn = true
        Me._txtPKEmployeeBFNI_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtPKEmployeeBFNI_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPKEmployeeBFNI_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPKEmployeeBFNI_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPKEmployeeBFNI.SetIndex(Me._txtPKEmployeeBFNI_0, CType(0, Short))
        Me._txtPKEmployeeBFNI_0.Location = New System.Drawing.Point(214, 313)
        Me._txtPKEmployeeBFNI_0.MaxLength = 0
        Me._txtPKEmployeeBFNI_0.Name = "_txtPKEmployeeBFNI_0"
        Me._txtPKEmployeeBFNI_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPKEmployeeBFNI_0.Size = New System.Drawing.Size(10, 20)
        Me._txtPKEmployeeBFNI_0.TabIndex = 290
        Me._txtPKEmployeeBFNI_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPKEmployeeBFNI_0.Visible = false
        '
        '_txtPKEmployeeBFNI_1
        '
        Me._txtPKEmployeeBFNI_1.AcceptsReturn = true
        Me._txtPKEmployeeBFNI_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtPKEmployeeBFNI_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPKEmployeeBFNI_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPKEmployeeBFNI_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPKEmployeeBFNI.SetIndex(Me._txtPKEmployeeBFNI_1, CType(1, Short))
        Me._txtPKEmployeeBFNI_1.Location = New System.Drawing.Point(262, 313)
        Me._txtPKEmployeeBFNI_1.MaxLength = 0
        Me._txtPKEmployeeBFNI_1.Name = "_txtPKEmployeeBFNI_1"
        Me._txtPKEmployeeBFNI_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPKEmployeeBFNI_1.Size = New System.Drawing.Size(10, 20)
        Me._txtPKEmployeeBFNI_1.TabIndex = 390
        Me._txtPKEmployeeBFNI_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPKEmployeeBFNI_1.Visible = false
        '
        '_txtPKEmployeeBFNI_2
        '
        Me._txtPKEmployeeBFNI_2.AcceptsReturn = true
        Me._txtPKEmployeeBFNI_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtPKEmployeeBFNI_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPKEmployeeBFNI_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPKEmployeeBFNI_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPKEmployeeBFNI.SetIndex(Me._txtPKEmployeeBFNI_2, CType(2, Short))
        Me._txtPKEmployeeBFNI_2.Location = New System.Drawing.Point(310, 313)
        Me._txtPKEmployeeBFNI_2.MaxLength = 0
        Me._txtPKEmployeeBFNI_2.Name = "_txtPKEmployeeBFNI_2"
        Me._txtPKEmployeeBFNI_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPKEmployeeBFNI_2.Size = New System.Drawing.Size(10, 20)
        Me._txtPKEmployeeBFNI_2.TabIndex = 490
        Me._txtPKEmployeeBFNI_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtPKEmployeeBFNI_2.Visible = false
        '
        'frmPaidRecaim
        '
        Me.frmPaidRecaim.BackColor = System.Drawing.SystemColors.Control
        Me.frmPaidRecaim.Controls.Add(Me.txtShPP)
        Me.frmPaidRecaim.Controls.Add(Me.Label5)
        Me.frmPaidRecaim.Controls.Add(Me.txtOSPP)
        Me.frmPaidRecaim.Controls.Add(Me.txtSMPPaid)
        Me.frmPaidRecaim.Controls.Add(Me.txtSAPPaid)
        Me.frmPaidRecaim.Controls.Add(Me._lblFormLabel_103)
        Me.frmPaidRecaim.Controls.Add(Me._lblFormLabel_104)
        Me.frmPaidRecaim.Controls.Add(Me._lblFormLabel_105)
        Me.frmPaidRecaim.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmPaidRecaim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmPaidRecaim.Location = New System.Drawing.Point(7, 386)
        Me.frmPaidRecaim.Name = "frmPaidRecaim"
        Me.frmPaidRecaim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmPaidRecaim.Size = New System.Drawing.Size(157, 109)
        Me.frmPaidRecaim.TabIndex = 110
        Me.frmPaidRecaim.TabStop = false
        Me.frmPaidRecaim.Text = "Paid"
        '
        'txtShPP
        '
        Me.txtShPP.AcceptsReturn = true
        Me.txtShPP.BackColor = System.Drawing.SystemColors.Window
        Me.txtShPP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShPP.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShPP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShPP.Location = New System.Drawing.Point(58, 74)
        Me.txtShPP.MaxLength = 12
        Me.txtShPP.Name = "txtShPP"
        Me.txtShPP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtShPP.Size = New System.Drawing.Size(81, 20)
        Me.txtShPP.TabIndex = 16
        Me.txtShPP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(5, 77)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(40, 18)
        Me.Label5.TabIndex = 134
        Me.Label5.Text = "ShPP"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtOSPP
        '
        Me.txtOSPP.AcceptsReturn = true
        Me.txtOSPP.BackColor = System.Drawing.SystemColors.Window
        Me.txtOSPP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOSPP.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSPP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOSPP.Location = New System.Drawing.Point(58, 54)
        Me.txtOSPP.MaxLength = 12
        Me.txtOSPP.Name = "txtOSPP"
        Me.txtOSPP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOSPP.Size = New System.Drawing.Size(81, 20)
        Me.txtOSPP.TabIndex = 15
        Me.txtOSPP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSMPPaid
        '
        Me.txtSMPPaid.AcceptsReturn = true
        Me.txtSMPPaid.BackColor = System.Drawing.SystemColors.Window
        Me.txtSMPPaid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSMPPaid.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSMPPaid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSMPPaid.Location = New System.Drawing.Point(58, 14)
        Me.txtSMPPaid.MaxLength = 12
        Me.txtSMPPaid.Name = "txtSMPPaid"
        Me.txtSMPPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSMPPaid.Size = New System.Drawing.Size(81, 20)
        Me.txtSMPPaid.TabIndex = 13
        Me.txtSMPPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSAPPaid
        '
        Me.txtSAPPaid.AcceptsReturn = true
        Me.txtSAPPaid.BackColor = System.Drawing.SystemColors.Window
        Me.txtSAPPaid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSAPPaid.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSAPPaid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSAPPaid.Location = New System.Drawing.Point(58, 34)
        Me.txtSAPPaid.MaxLength = 12
        Me.txtSAPPaid.Name = "txtSAPPaid"
        Me.txtSAPPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSAPPaid.Size = New System.Drawing.Size(81, 20)
        Me.txtSAPPaid.TabIndex = 14
        Me.txtSAPPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblFormLabel_103
        '
        Me._lblFormLabel_103.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_103.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_103.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_103.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_103, CType(103, Short))
        Me._lblFormLabel_103.Location = New System.Drawing.Point(14, 17)
        Me._lblFormLabel_103.Name = "_lblFormLabel_103"
        Me._lblFormLabel_103.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_103.Size = New System.Drawing.Size(31, 17)
        Me._lblFormLabel_103.TabIndex = 53
        Me._lblFormLabel_103.Text = "SMP"
        Me._lblFormLabel_103.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_104
        '
        Me._lblFormLabel_104.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_104.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_104.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_104.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_104, CType(104, Short))
        Me._lblFormLabel_104.Location = New System.Drawing.Point(14, 36)
        Me._lblFormLabel_104.Name = "_lblFormLabel_104"
        Me._lblFormLabel_104.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_104.Size = New System.Drawing.Size(31, 17)
        Me._lblFormLabel_104.TabIndex = 52
        Me._lblFormLabel_104.Text = "SAP"
        Me._lblFormLabel_104.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_105
        '
        Me._lblFormLabel_105.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_105.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_105.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_105.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_105, CType(105, Short))
        Me._lblFormLabel_105.Location = New System.Drawing.Point(14, 57)
        Me._lblFormLabel_105.Name = "_lblFormLabel_105"
        Me._lblFormLabel_105.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_105.Size = New System.Drawing.Size(31, 18)
        Me._lblFormLabel_105.TabIndex = 51
        Me._lblFormLabel_105.Text = "SPP"
        Me._lblFormLabel_105.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.Label15)
        Me.Frame4.Controls.Add(Me.txtRounding)
        Me.Frame4.Controls.Add(Me.txtStudentLoan)
        Me.Frame4.Controls.Add(Me._lblFormLabel_82)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(170, 386)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(193, 109)
        Me.Frame4.TabIndex = 150
        Me.Frame4.TabStop = false
        Me.Frame4.Text = "Miscellaneous"
        '
        'Label15
        '
        Me.Label15.AutoSize = true
        Me.Label15.Location = New System.Drawing.Point(12, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(71, 14)
        Me.Label15.TabIndex = 182
        Me.Label15.Text = "Student Loan"
        '
        'txtRounding
        '
        Me.txtRounding.AcceptsReturn = true
        Me.txtRounding.BackColor = System.Drawing.SystemColors.Window
        Me.txtRounding.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRounding.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRounding.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRounding.Location = New System.Drawing.Point(96, 36)
        Me.txtRounding.MaxLength = 6
        Me.txtRounding.Name = "txtRounding"
        Me.txtRounding.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRounding.Size = New System.Drawing.Size(80, 20)
        Me.txtRounding.TabIndex = 18
        Me.txtRounding.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStudentLoan
        '
        Me.txtStudentLoan.AcceptsReturn = true
        Me.txtStudentLoan.BackColor = System.Drawing.SystemColors.Window
        Me.txtStudentLoan.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStudentLoan.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStudentLoan.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStudentLoan.Location = New System.Drawing.Point(95, 14)
        Me.txtStudentLoan.MaxLength = 12
        Me.txtStudentLoan.Name = "txtStudentLoan"
        Me.txtStudentLoan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStudentLoan.Size = New System.Drawing.Size(81, 20)
        Me.txtStudentLoan.TabIndex = 17
        Me.txtStudentLoan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblFormLabel_82
        '
        Me._lblFormLabel_82.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_82.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_82.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_82.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_82, CType(82, Short))
        Me._lblFormLabel_82.Location = New System.Drawing.Point(26, 37)
        Me._lblFormLabel_82.Name = "_lblFormLabel_82"
        Me._lblFormLabel_82.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_82.Size = New System.Drawing.Size(57, 17)
        Me._lblFormLabel_82.TabIndex = 49
        Me._lblFormLabel_82.Text = "Rounding"
        '
        'lblBFTaxWM
        '
        Me.lblBFTaxWM.BackColor = System.Drawing.SystemColors.Control
        Me.lblBFTaxWM.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBFTaxWM.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBFTaxWM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBFTaxWM.Location = New System.Drawing.Point(10, 9)
        Me.lblBFTaxWM.Name = "lblBFTaxWM"
        Me.lblBFTaxWM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBFTaxWM.Size = New System.Drawing.Size(109, 17)
        Me.lblBFTaxWM.TabIndex = 68
        Me.lblBFTaxWM.Text = "As at end Tax Month"
        '
        'lblEmployee
        '
        Me.lblEmployee.BackColor = System.Drawing.SystemColors.Control
        Me.lblEmployee.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEmployee.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployee.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEmployee.Location = New System.Drawing.Point(20, 10)
        Me.lblEmployee.Name = "lblEmployee"
        Me.lblEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEmployee.Size = New System.Drawing.Size(91, 23)
        Me.lblEmployee.TabIndex = 70
        Me.lblEmployee.Text = "Select Employee"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(352, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(49, 17)
        Me.Label8.TabIndex = 69
        Me.Label8.Text = "Staff No."
        '
        'frmEmployeeBF
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 14!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(762, 547)
        Me.Controls.Add(Me.cboEmployee)
        Me.Controls.Add(Me.cboStaffNumber)
        Me.Controls.Add(Me.fraBF)
        Me.Controls.Add(Me.lblEmployee)
        Me.Controls.Add(Me.Label8)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = true
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = mstr_MODULE_NAME
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Employee Brought Forward Figures"
        Me.fraBF.ResumeLayout(false)
        Me.fraPayrollID.ResumeLayout(false)
        Me.fraPayrollID.PerformLayout
        Me.Frame1.ResumeLayout(false)
        Me.Frame1.PerformLayout
        Me.fraThisEmployment.ResumeLayout(false)
        Me.fraThisEmployment.PerformLayout
        Me.fraNationalInsurance.ResumeLayout(false)
        Me.fraNationalInsurance.PerformLayout
        Me.frmPaidRecaim.ResumeLayout(false)
        Me.frmPaidRecaim.PerformLayout
        Me.Frame4.ResumeLayout(false)
        Me.Frame4.PerformLayout
        CType(Me.cboNICode,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.lblFormLabel,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtAboveUEL,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtETtoUAP,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtEmployeeNI,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtEmployerNI,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtLELtoET,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtPKEmployeeBFNI,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtTotalNI,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtUAPtoUEL,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtUptoLEL,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
#End Region 
End Class
