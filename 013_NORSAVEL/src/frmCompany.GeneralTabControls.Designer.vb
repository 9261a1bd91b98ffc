Partial Class frmCompany
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
		Me.cmdUndo.Size = New System.Drawing.Size(60, 37)
		Me.cmdUndo.TabIndex = 3040
		Me.cmdUndo.Text = "&Undo"
		Me.ToolTip1.SetToolTip(Me.cmdUndo, "Undo all changes since the last save")
		Me.cmdUndo.UseVisualStyleBackColor = False
		Me.cmdGeneralMoveNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdGeneralMoveNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdGeneralMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdGeneralMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdGeneralMoveNext.Location = New System.Drawing.Point(720, 320)
		Me.cmdGeneralMoveNext.Name = "cmdGeneralMoveNext"
		Me.cmdGeneralMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdGeneralMoveNext.Size = New System.Drawing.Size(25, 20)
		Me.cmdGeneralMoveNext.TabIndex = 310
		Me.cmdGeneralMoveNext.Text = ">"
		Me.ToolTip1.SetToolTip(Me.cmdGeneralMoveNext, "Move to Next Tab")
		Me.cmdGeneralMoveNext.UseVisualStyleBackColor = False
		Me.cmdPaymentsMoveNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPaymentsMoveNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPaymentsMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPaymentsMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPaymentsMoveNext.Location = New System.Drawing.Point(720, 320)
		Me.cmdPaymentsMoveNext.Name = "cmdPaymentsMoveNext"
		Me.cmdPaymentsMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPaymentsMoveNext.Size = New System.Drawing.Size(25, 20)
		Me.cmdPaymentsMoveNext.TabIndex = 850
		Me.cmdPaymentsMoveNext.Text = ">"
		Me.ToolTip1.SetToolTip(Me.cmdPaymentsMoveNext, "Move to Next Tab")
		Me.cmdPaymentsMoveNext.UseVisualStyleBackColor = False
		Me.cmdWeeks.BackColor = System.Drawing.SystemColors.Control
		Me.cmdWeeks.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdWeeks.Enabled = False
		Me.cmdWeeks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdWeeks.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdWeeks.Location = New System.Drawing.Point(336, 80)
		Me.cmdWeeks.Name = "cmdWeeks"
		Me.cmdWeeks.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdWeeks.Size = New System.Drawing.Size(121, 25)
		Me.cmdWeeks.TabIndex = 960
		Me.cmdWeeks.Text = "Generate &Weeks"
		Me.ToolTip1.SetToolTip(Me.cmdWeeks, "Generate TAX WEEK dates based on your Tax Week 1 dates")
		Me.cmdWeeks.UseVisualStyleBackColor = False
		Me.cmdCalendarMoveNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCalendarMoveNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCalendarMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCalendarMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCalendarMoveNext.Location = New System.Drawing.Point(720, 320)
		Me.cmdCalendarMoveNext.Name = "cmdCalendarMoveNext"
		Me.cmdCalendarMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCalendarMoveNext.Size = New System.Drawing.Size(25, 19)
		Me.cmdCalendarMoveNext.TabIndex = 1080
		Me.cmdCalendarMoveNext.Text = ">"
		Me.ToolTip1.SetToolTip(Me.cmdCalendarMoveNext, "Move to Next Tab")
		Me.cmdCalendarMoveNext.UseVisualStyleBackColor = False
		Me.cmdReportsMoveNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReportsMoveNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReportsMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdReportsMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReportsMoveNext.Location = New System.Drawing.Point(720, 320)
		Me.cmdReportsMoveNext.Name = "cmdReportsMoveNext"
		Me.cmdReportsMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReportsMoveNext.Size = New System.Drawing.Size(25, 19)
		Me.cmdReportsMoveNext.TabIndex = 1105
		Me.cmdReportsMoveNext.Text = ">"
		Me.ToolTip1.SetToolTip(Me.cmdReportsMoveNext, "Move to Next Tab")
		Me.cmdReportsMoveNext.UseVisualStyleBackColor = False
		Me.cmdFBIMoveNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFBIMoveNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFBIMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdFBIMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFBIMoveNext.Location = New System.Drawing.Point(720, 320)
		Me.cmdFBIMoveNext.Name = "cmdFBIMoveNext"
		Me.cmdFBIMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFBIMoveNext.Size = New System.Drawing.Size(25, 22)
		Me.cmdFBIMoveNext.TabIndex = 1580
		Me.cmdFBIMoveNext.Text = ">"
		Me.ToolTip1.SetToolTip(Me.cmdFBIMoveNext, "Move to Next Tab")
		Me.cmdFBIMoveNext.UseVisualStyleBackColor = False
		Me.chkParallelRun.BackColor = System.Drawing.SystemColors.Control
		Me.chkParallelRun.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkParallelRun.Enabled = False
		Me.chkParallelRun.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkParallelRun.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkParallelRun.Location = New System.Drawing.Point(16, 24)
		Me.chkParallelRun.Name = "chkParallelRun"
		Me.chkParallelRun.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkParallelRun.Size = New System.Drawing.Size(85, 17)
		Me.chkParallelRun.TabIndex = 1600
		Me.chkParallelRun.Text = "Parallel Run"
		Me.ToolTip1.SetToolTip(Me.chkParallelRun, "To change from operating in Parallel Run mode to Going Live press the ""Go Live"" " & "button")
		Me.chkParallelRun.UseVisualStyleBackColor = False
		Me.cmdMoveUp.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMoveUp.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdMoveUp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdMoveUp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMoveUp.Location = New System.Drawing.Point(468, 141)
		Me.cmdMoveUp.Name = "cmdMoveUp"
		Me.cmdMoveUp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdMoveUp.Size = New System.Drawing.Size(37, 21)
		Me.cmdMoveUp.TabIndex = 1820
		Me.cmdMoveUp.Text = "▲"
		Me.cmdMoveUp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdMoveUp, "Move the selected category up the list.")
		Me.cmdMoveUp.UseVisualStyleBackColor = False
		Me.cmdMoveDown.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.cmdMoveDown.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMoveDown.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdMoveDown.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdMoveDown.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMoveDown.Location = New System.Drawing.Point(468, 97)
		Me.cmdMoveDown.Name = "cmdMoveDown"
		Me.cmdMoveDown.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdMoveDown.Size = New System.Drawing.Size(37, 21)
		Me.cmdMoveDown.TabIndex = 1810
		Me.cmdMoveDown.Text = "▼"
		Me.cmdMoveDown.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdMoveDown, "Move the selected category down the list.")
		Me.cmdMoveDown.UseVisualStyleBackColor = False
		Me.lstGLCodeFormat.BackColor = System.Drawing.SystemColors.Window
		Me.lstGLCodeFormat.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstGLCodeFormat.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstGLCodeFormat.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstGLCodeFormat.ItemHeight = 14
		Me.lstGLCodeFormat.Location = New System.Drawing.Point(316, 69)
		Me.lstGLCodeFormat.Name = "lstGLCodeFormat"
		Me.lstGLCodeFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstGLCodeFormat.Size = New System.Drawing.Size(137, 116)
		Me.lstGLCodeFormat.TabIndex = 1800
		Me.ToolTip1.SetToolTip(Me.lstGLCodeFormat, "The GL Code Format can be upto a maximum of 16 digits in length. Note: Press the D" & "elete key to remove the selected category")
		Me.cmdRemoveAll.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRemoveAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRemoveAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRemoveAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRemoveAll.Location = New System.Drawing.Point(244, 169)
		Me.cmdRemoveAll.Name = "cmdRemoveAll"
		Me.cmdRemoveAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRemoveAll.Size = New System.Drawing.Size(37, 21)
		Me.cmdRemoveAll.TabIndex = 1790
		Me.cmdRemoveAll.Text = "◄◄"
		Me.ToolTip1.SetToolTip(Me.cmdRemoveAll, "Remove all GL categories from GL Code Format")
		Me.cmdRemoveAll.UseVisualStyleBackColor = False
		Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRemove.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRemove.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRemove.Location = New System.Drawing.Point(244, 141)
		Me.cmdRemove.Name = "cmdRemove"
		Me.cmdRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRemove.Size = New System.Drawing.Size(37, 21)
		Me.cmdRemove.TabIndex = 1780
		Me.cmdRemove.Text = "◄"
		Me.ToolTip1.SetToolTip(Me.cmdRemove, "Remove selected GL categories from the GL Code Format")
		Me.cmdRemove.UseVisualStyleBackColor = False
		Me.cmdCopyAll.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCopyAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCopyAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCopyAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCopyAll.Location = New System.Drawing.Point(244, 97)
		Me.cmdCopyAll.Name = "cmdCopyAll"
		Me.cmdCopyAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCopyAll.Size = New System.Drawing.Size(37, 21)
		Me.cmdCopyAll.TabIndex = 1770
		Me.cmdCopyAll.Text = "►►"
		Me.ToolTip1.SetToolTip(Me.cmdCopyAll, "Copy all GL categories to GL Code Format")
		Me.cmdCopyAll.UseVisualStyleBackColor = False
		Me.cmdCopy.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCopy.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCopy.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCopy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCopy.Location = New System.Drawing.Point(244, 69)
		Me.cmdCopy.Name = "cmdCopy"
		Me.cmdCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCopy.Size = New System.Drawing.Size(37, 21)
		Me.cmdCopy.TabIndex = 1760
		Me.cmdCopy.Text = "►"
		Me.ToolTip1.SetToolTip(Me.cmdCopy, "Copy selected GL categories to GL Code Format")
		Me.cmdCopy.UseVisualStyleBackColor = False
		Me.lstGLCategory.BackColor = System.Drawing.SystemColors.Window
		Me.lstGLCategory.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstGLCategory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstGLCategory.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstGLCategory.ItemHeight = 14
		Me.lstGLCategory.Location = New System.Drawing.Point(52, 69)
		Me.lstGLCategory.Name = "lstGLCategory"
		Me.lstGLCategory.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstGLCategory.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
		Me.lstGLCategory.Size = New System.Drawing.Size(149, 116)
		Me.lstGLCategory.TabIndex = 1750
		Me.ToolTip1.SetToolTip(Me.lstGLCategory, "Select 1 or more categories using the standard window selection keys")
		Me.cmdPayslipReportsMoveNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPayslipReportsMoveNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPayslipReportsMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPayslipReportsMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPayslipReportsMoveNext.Location = New System.Drawing.Point(720, 320)
		Me.cmdPayslipReportsMoveNext.Name = "cmdPayslipReportsMoveNext"
		Me.cmdPayslipReportsMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPayslipReportsMoveNext.Size = New System.Drawing.Size(25, 19)
		Me.cmdPayslipReportsMoveNext.TabIndex = 1295
		Me.cmdPayslipReportsMoveNext.Text = ">"
		Me.ToolTip1.SetToolTip(Me.cmdPayslipReportsMoveNext, "Move to Next Tab")
		Me.cmdPayslipReportsMoveNext.UseVisualStyleBackColor = False
		Me.cmdBureauMovenext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBureauMovenext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdBureauMovenext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdBureauMovenext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBureauMovenext.Location = New System.Drawing.Point(720, 320)
		Me.cmdBureauMovenext.Name = "cmdBureauMovenext"
		Me.cmdBureauMovenext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdBureauMovenext.Size = New System.Drawing.Size(25, 22)
		Me.cmdBureauMovenext.TabIndex = 1591
		Me.cmdBureauMovenext.Text = ">"
		Me.ToolTip1.SetToolTip(Me.cmdBureauMovenext, "Move to Next Tab")
		Me.cmdBureauMovenext.UseVisualStyleBackColor = False
		Me.cmdGLCodeMoveNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdGLCodeMoveNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdGLCodeMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdGLCodeMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdGLCodeMoveNext.Location = New System.Drawing.Point(720, 320)
		Me.cmdGLCodeMoveNext.Name = "cmdGLCodeMoveNext"
		Me.cmdGLCodeMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdGLCodeMoveNext.Size = New System.Drawing.Size(25, 22)
		Me.cmdGLCodeMoveNext.TabIndex = 1861
		Me.cmdGLCodeMoveNext.Text = ">"
		Me.ToolTip1.SetToolTip(Me.cmdGLCodeMoveNext, "Move to Next Tab")
		Me.cmdGLCodeMoveNext.UseVisualStyleBackColor = False
		Me.cmdUserMoveNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUserMoveNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUserMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUserMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUserMoveNext.Location = New System.Drawing.Point(720, 320)
		Me.cmdUserMoveNext.Name = "cmdUserMoveNext"
		Me.cmdUserMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUserMoveNext.Size = New System.Drawing.Size(25, 22)
		Me.cmdUserMoveNext.TabIndex = 1901
		Me.cmdUserMoveNext.Text = ">"
		Me.ToolTip1.SetToolTip(Me.cmdUserMoveNext, "Move to Next Tab")
		Me.cmdUserMoveNext.UseVisualStyleBackColor = False
		Me.cmdEmployeeMoveNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEmployeeMoveNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEmployeeMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdEmployeeMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEmployeeMoveNext.Location = New System.Drawing.Point(720, 320)
		Me.cmdEmployeeMoveNext.Name = "cmdEmployeeMoveNext"
		Me.cmdEmployeeMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEmployeeMoveNext.Size = New System.Drawing.Size(25, 22)
		Me.cmdEmployeeMoveNext.TabIndex = 2690
		Me.cmdEmployeeMoveNext.Text = ">"
		Me.ToolTip1.SetToolTip(Me.cmdEmployeeMoveNext, "Move to Next Tab")
		Me.cmdEmployeeMoveNext.UseVisualStyleBackColor = False
		Me.cmdBillingMoveNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBillingMoveNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdBillingMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdBillingMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBillingMoveNext.Location = New System.Drawing.Point(720, 320)
		Me.cmdBillingMoveNext.Name = "cmdBillingMoveNext"
		Me.cmdBillingMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdBillingMoveNext.Size = New System.Drawing.Size(25, 22)
		Me.cmdBillingMoveNext.TabIndex = 2141
		Me.cmdBillingMoveNext.Text = ">"
		Me.ToolTip1.SetToolTip(Me.cmdBillingMoveNext, "Move to Next Tab")
		Me.cmdBillingMoveNext.UseVisualStyleBackColor = False
		Me.cmdDeclarationsMoveNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDeclarationsMoveNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDeclarationsMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDeclarationsMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDeclarationsMoveNext.Location = New System.Drawing.Point(720, 320)
		Me.cmdDeclarationsMoveNext.Name = "cmdDeclarationsMoveNext"
		Me.cmdDeclarationsMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDeclarationsMoveNext.Size = New System.Drawing.Size(25, 22)
		Me.cmdDeclarationsMoveNext.TabIndex = 1902
		Me.cmdDeclarationsMoveNext.Text = ">"
		Me.ToolTip1.SetToolTip(Me.cmdDeclarationsMoveNext, "Move to Next Tab")
		Me.cmdDeclarationsMoveNext.UseVisualStyleBackColor = False
		Me.cmdPensionMovenext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPensionMovenext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPensionMovenext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPensionMovenext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPensionMovenext.Location = New System.Drawing.Point(720, 320)
		Me.cmdPensionMovenext.Name = "cmdPensionMovenext"
		Me.cmdPensionMovenext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPensionMovenext.Size = New System.Drawing.Size(25, 21)
		Me.cmdPensionMovenext.TabIndex = 622
		Me.cmdPensionMovenext.Text = ">"
		Me.ToolTip1.SetToolTip(Me.cmdPensionMovenext, "Move to Next Tab")
		Me.cmdPensionMovenext.UseVisualStyleBackColor = False
		Me.cmdTaxMoveNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTaxMoveNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdTaxMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdTaxMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdTaxMoveNext.Location = New System.Drawing.Point(720, 320)
		Me.cmdTaxMoveNext.Name = "cmdTaxMoveNext"
		Me.cmdTaxMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdTaxMoveNext.Size = New System.Drawing.Size(25, 21)
		Me.cmdTaxMoveNext.TabIndex = 1563
		Me.cmdTaxMoveNext.Text = ">"
		Me.ToolTip1.SetToolTip(Me.cmdTaxMoveNext, "Move to Next Tab")
		Me.cmdTaxMoveNext.UseVisualStyleBackColor = False
		Me.chkUseForHMRCRepayments.BackColor = System.Drawing.SystemColors.Control
		Me.chkUseForHMRCRepayments.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkUseForHMRCRepayments.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkUseForHMRCRepayments.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUseForHMRCRepayments.Location = New System.Drawing.Point(96, 113)
		Me.chkUseForHMRCRepayments.Name = "chkUseForHMRCRepayments"
		Me.chkUseForHMRCRepayments.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkUseForHMRCRepayments.Size = New System.Drawing.Size(172, 18)
		Me.chkUseForHMRCRepayments.TabIndex = 376
		Me.chkUseForHMRCRepayments.Text = "Use for HMRC repayments?"
		Me.ToolTip1.SetToolTip(Me.chkUseForHMRCRepayments, "Indicate to HMRC to use this bank account for refunds")
		Me.chkUseForHMRCRepayments.UseVisualStyleBackColor = False
		Me.cmdAEMoveNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAEMoveNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAEMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAEMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAEMoveNext.Location = New System.Drawing.Point(720, 320)
		Me.cmdAEMoveNext.Name = "cmdAEMoveNext"
		Me.cmdAEMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAEMoveNext.Size = New System.Drawing.Size(25, 22)
		Me.cmdAEMoveNext.TabIndex = 636
		Me.cmdAEMoveNext.Text = ">"
		Me.ToolTip1.SetToolTip(Me.cmdAEMoveNext, "Move to Next Tab")
		Me.cmdAEMoveNext.UseVisualStyleBackColor = False
		Me.cmdEJMoveNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEJMoveNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEJMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdEJMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEJMoveNext.Location = New System.Drawing.Point(720, 320)
		Me.cmdEJMoveNext.Name = "cmdEJMoveNext"
		Me.cmdEJMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEJMoveNext.Size = New System.Drawing.Size(25, 21)
		Me.cmdEJMoveNext.TabIndex = 644
		Me.cmdEJMoveNext.Text = ">"
		Me.ToolTip1.SetToolTip(Me.cmdEJMoveNext, "Move to Next Tab")
		Me.cmdEJMoveNext.UseVisualStyleBackColor = False
		Me.cmdAELetterMoveNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAELetterMoveNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAELetterMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAELetterMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAELetterMoveNext.Location = New System.Drawing.Point(720, 320)
		Me.cmdAELetterMoveNext.Name = "cmdAELetterMoveNext"
		Me.cmdAELetterMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAELetterMoveNext.Size = New System.Drawing.Size(25, 21)
		Me.cmdAELetterMoveNext.TabIndex = 657
		Me.cmdAELetterMoveNext.Text = ">"
		Me.ToolTip1.SetToolTip(Me.cmdAELetterMoveNext, "Move to Next Tab")
		Me.cmdAELetterMoveNext.UseVisualStyleBackColor = False
		Me.cmdAddContacts.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAddContacts.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAddContacts.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAddContacts.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAddContacts.Location = New System.Drawing.Point(18, 337)
		Me.cmdAddContacts.Name = "cmdAddContacts"
		Me.cmdAddContacts.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAddContacts.Size = New System.Drawing.Size(112, 25)
		Me.cmdAddContacts.TabIndex = 3021
		Me.cmdAddContacts.Text = "Add / Edit Contacts"
		Me.ToolTip1.SetToolTip(Me.cmdAddContacts, "Add a new company record")
		Me.cmdAddContacts.UseVisualStyleBackColor = False
		Me.cmdUndoAELetters.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUndoAELetters.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUndoAELetters.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUndoAELetters.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUndoAELetters.Location = New System.Drawing.Point(136, 337)
		Me.cmdUndoAELetters.Name = "cmdUndoAELetters"
		Me.cmdUndoAELetters.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUndoAELetters.Size = New System.Drawing.Size(112, 25)
		Me.cmdUndoAELetters.TabIndex = 3022
		Me.cmdUndoAELetters.Text = "Undo Changes"
		Me.ToolTip1.SetToolTip(Me.cmdUndoAELetters, "Add a new company record")
		Me.cmdUndoAELetters.UseVisualStyleBackColor = False
		Me.cmdSaveAELetters.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSaveAELetters.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSaveAELetters.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSaveAELetters.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSaveAELetters.Location = New System.Drawing.Point(254, 337)
		Me.cmdSaveAELetters.Name = "cmdSaveAELetters"
		Me.cmdSaveAELetters.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSaveAELetters.Size = New System.Drawing.Size(112, 25)
		Me.cmdSaveAELetters.TabIndex = 3023
		Me.cmdSaveAELetters.Text = "Save letter Options"
		Me.ToolTip1.SetToolTip(Me.cmdSaveAELetters, "Add a new company record")
		Me.cmdSaveAELetters.UseVisualStyleBackColor = False
		Me.lstCompany.BackColor = System.Drawing.SystemColors.Window
		Me.lstCompany.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstCompany.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstCompany.ItemHeight = 14
		Me.lstCompany.Location = New System.Drawing.Point(8, 19)
		Me.lstCompany.Name = "lstCompany"
		Me.lstCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstCompany.Size = New System.Drawing.Size(161, 396)
		Me.lstCompany.TabIndex = 10
		Me.tabCompany.Controls.Add(Me._tabCompany_TabPage0)
		Me.tabCompany.Controls.Add(Me._tabCompany_TabPage1)
		Me.tabCompany.Controls.Add(Me.TabPage4)
		Me.tabCompany.Controls.Add(Me._tabCompany_TabPage3)
		Me.tabCompany.Controls.Add(Me.TabPage5)
		Me.tabCompany.Controls.Add(Me.TabPage6)
		Me.tabCompany.Controls.Add(Me.TabPage7)
		Me.tabCompany.Controls.Add(Me._tabCompany_TabPage2)
		Me.tabCompany.Controls.Add(Me._tabCompany_TabPage4)
		Me.tabCompany.Controls.Add(Me.TabPage1)
		Me.tabCompany.Controls.Add(Me._tabCompany_TabPage5)
		Me.tabCompany.Controls.Add(Me._tabCompany_TabPage6)
		Me.tabCompany.Controls.Add(Me._tabCompany_TabPage7)
		Me.tabCompany.Controls.Add(Me._tabCompany_TabPage8)
		Me.tabCompany.Controls.Add(Me.tabDeclarations)
		Me.tabCompany.Controls.Add(Me.TabPage3)
		Me.tabCompany.Controls.Add(Me._tabCompany_TabPage9)
		Me.tabCompany.Controls.Add(Me.TabPage2)
		Me.tabCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tabCompany.ItemSize = New System.Drawing.Size(42, 18)
		Me.tabCompany.Location = New System.Drawing.Point(175, 7)
		Me.tabCompany.Multiline = True
		Me.tabCompany.Name = "tabCompany"
		Me.tabCompany.SelectedIndex = 0
		Me.tabCompany.Size = New System.Drawing.Size(828, 412)
		Me.tabCompany.TabIndex = 20
		Me._tabCompany_TabPage0.Controls.Add(Me.fraGeneral)
		Me._tabCompany_TabPage0.Location = New System.Drawing.Point(4, 40)
		Me._tabCompany_TabPage0.Name = "_tabCompany_TabPage0"
		Me._tabCompany_TabPage0.Size = New System.Drawing.Size(820, 368)
		Me._tabCompany_TabPage0.TabIndex = 0
		Me._tabCompany_TabPage0.Text = "General"
		Me._tabCompany_TabPage0.UseVisualStyleBackColor = True
		Me.fraGeneral.BackColor = System.Drawing.SystemColors.Control
		Me.fraGeneral.Controls.Add(Me.lblBureau)
		Me.fraGeneral.Controls.Add(Me.cboBureau)
		Me.fraGeneral.Controls.Add(Me.GroupBox12)
		Me.fraGeneral.Controls.Add(Me.txtCountry)
		Me.fraGeneral.Controls.Add(Me.txtPostcode)
		Me.fraGeneral.Controls.Add(Me.txtCompanyAddress4)
		Me.fraGeneral.Controls.Add(Me.txtCompanyAddress3)
		Me.fraGeneral.Controls.Add(Me.txtCompanyAddress2)
		Me.fraGeneral.Controls.Add(Me.txtCompanyAddress1)
		Me.fraGeneral.Controls.Add(Me.cmdLogoBrowse)
		Me.fraGeneral.Controls.Add(Me.txtLogo)
		Me.fraGeneral.Controls.Add(Me.fraCostings)
		Me.fraGeneral.Controls.Add(Me.cboSection)
		Me.fraGeneral.Controls.Add(Me.txtDescription)
		Me.fraGeneral.Controls.Add(Me.txtClientNumber)
		Me.fraGeneral.Controls.Add(Me.fraHolCredits)
		Me.fraGeneral.Controls.Add(Me.cmdGeneralMoveNext)
		Me.fraGeneral.Controls.Add(Me.txtCompanyName)
		Me.fraGeneral.Controls.Add(Me.Frame4)
		Me.fraGeneral.Controls.Add(Me.mecDateCessation)
		Me.fraGeneral.Controls.Add(Me.imgLogo)
		Me.fraGeneral.Controls.Add(Me.lblLogo)
		Me.fraGeneral.Controls.Add(Me.Label16)
		Me.fraGeneral.Controls.Add(Me.lblSection)
		Me.fraGeneral.Controls.Add(Me.lblClientNumber)
		Me.fraGeneral.Controls.Add(Me._lblFormLabel_2)
		Me.fraGeneral.Controls.Add(Me._lblFormLabel_1)
		Me.fraGeneral.Controls.Add(Me._lblFormLabel_0)
		Me.fraGeneral.Controls.Add(Me._lblFormLabel_28)
		Me.fraGeneral.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraGeneral.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraGeneral.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraGeneral.Location = New System.Drawing.Point(0, 0)
		Me.fraGeneral.Name = "fraGeneral"
		Me.fraGeneral.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraGeneral.Size = New System.Drawing.Size(764, 343)
		Me.fraGeneral.TabIndex = 30
		Me.fraGeneral.Text = "Frame9"
		Me.lblBureau.BackColor = System.Drawing.SystemColors.Control
		Me.lblBureau.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBureau.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBureau.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBureau.Location = New System.Drawing.Point(541, 145)
		Me.lblBureau.Name = "lblBureau"
		Me.lblBureau.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBureau.Size = New System.Drawing.Size(121, 17)
		Me.lblBureau.TabIndex = 1455
		Me.lblBureau.Text = "Bureau"
		Me.cboBureau.BackColor = System.Drawing.SystemColors.Window
		Me.cboBureau.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBureau.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBureau.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBureau.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBureau.Location = New System.Drawing.Point(541, 169)
		Me.cboBureau.Name = "cboBureau"
		Me.cboBureau.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBureau.Size = New System.Drawing.Size(177, 22)
		Me.cboBureau.TabIndex = 1460
		Me.GroupBox12.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox12.Controls.Add(Me.txtFaxNo)
		Me.GroupBox12.Controls.Add(Me.txtTelephoneNo)
		Me.GroupBox12.Controls.Add(Me.Label28)
		Me.GroupBox12.Controls.Add(Me.Label26)
		Me.GroupBox12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox12.Location = New System.Drawing.Point(535, 8)
		Me.GroupBox12.Name = "GroupBox12"
		Me.GroupBox12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox12.Size = New System.Drawing.Size(226, 121)
		Me.GroupBox12.TabIndex = 316
		Me.GroupBox12.TabStop = False
		Me.txtFaxNo.AcceptsReturn = True
		Me.txtFaxNo.BackColor = System.Drawing.SystemColors.Window
		Me.txtFaxNo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFaxNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFaxNo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFaxNo.Location = New System.Drawing.Point(6, 79)
		Me.txtFaxNo.MaxLength = 20
		Me.txtFaxNo.Name = "txtFaxNo"
		Me.txtFaxNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFaxNo.Size = New System.Drawing.Size(177, 20)
		Me.txtFaxNo.TabIndex = 1452
		Me.txtTelephoneNo.AcceptsReturn = True
		Me.txtTelephoneNo.BackColor = System.Drawing.SystemColors.Window
		Me.txtTelephoneNo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTelephoneNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTelephoneNo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTelephoneNo.Location = New System.Drawing.Point(6, 36)
		Me.txtTelephoneNo.MaxLength = 20
		Me.txtTelephoneNo.Name = "txtTelephoneNo"
		Me.txtTelephoneNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTelephoneNo.Size = New System.Drawing.Size(177, 20)
		Me.txtTelephoneNo.TabIndex = 1451
		Me.Label28.BackColor = System.Drawing.SystemColors.Control
		Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label28.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label28.Location = New System.Drawing.Point(6, 59)
		Me.Label28.Name = "Label28"
		Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label28.Size = New System.Drawing.Size(121, 17)
		Me.Label28.TabIndex = 294
		Me.Label28.Text = "Fax Number"
		Me.Label26.BackColor = System.Drawing.SystemColors.Control
		Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label26.Location = New System.Drawing.Point(6, 16)
		Me.Label26.Name = "Label26"
		Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label26.Size = New System.Drawing.Size(121, 17)
		Me.Label26.TabIndex = 293
		Me.Label26.Text = "Telephone Number"
		Me.txtCountry.AcceptsReturn = True
		Me.txtCountry.Location = New System.Drawing.Point(144, 204)
		Me.txtCountry.MaxLength = 9
		Me.txtCountry.Name = "txtCountry"
		Me.txtCountry.Size = New System.Drawing.Size(76, 20)
		Me.txtCountry.TabIndex = 120
		Me.txtPostcode.Location = New System.Drawing.Point(11, 205)
		Me.txtPostcode.MaxLength = 8
		Me.txtPostcode.Name = "txtPostcode"
		Me.txtPostcode.Size = New System.Drawing.Size(89, 20)
		Me.txtPostcode.TabIndex = 110
		Me.txtCompanyAddress4.Location = New System.Drawing.Point(8, 167)
		Me.txtCompanyAddress4.MaxLength = 35
		Me.txtCompanyAddress4.Name = "txtCompanyAddress4"
		Me.txtCompanyAddress4.Size = New System.Drawing.Size(226, 20)
		Me.txtCompanyAddress4.TabIndex = 100
		Me.txtCompanyAddress3.Location = New System.Drawing.Point(8, 145)
		Me.txtCompanyAddress3.MaxLength = 35
		Me.txtCompanyAddress3.Name = "txtCompanyAddress3"
		Me.txtCompanyAddress3.Size = New System.Drawing.Size(226, 20)
		Me.txtCompanyAddress3.TabIndex = 90
		Me.txtCompanyAddress2.Location = New System.Drawing.Point(8, 124)
		Me.txtCompanyAddress2.MaxLength = 35
		Me.txtCompanyAddress2.Name = "txtCompanyAddress2"
		Me.txtCompanyAddress2.Size = New System.Drawing.Size(226, 20)
		Me.txtCompanyAddress2.TabIndex = 80
		Me.txtCompanyAddress1.Location = New System.Drawing.Point(8, 102)
		Me.txtCompanyAddress1.MaxLength = 35
		Me.txtCompanyAddress1.Name = "txtCompanyAddress1"
		Me.txtCompanyAddress1.Size = New System.Drawing.Size(226, 20)
		Me.txtCompanyAddress1.TabIndex = 70
		Me.cmdLogoBrowse.BackColor = System.Drawing.SystemColors.Control
		Me.cmdLogoBrowse.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdLogoBrowse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdLogoBrowse.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLogoBrowse.Location = New System.Drawing.Point(168, 264)
		Me.cmdLogoBrowse.Name = "cmdLogoBrowse"
		Me.cmdLogoBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdLogoBrowse.Size = New System.Drawing.Size(54, 25)
		Me.cmdLogoBrowse.TabIndex = 150
		Me.cmdLogoBrowse.Text = "&Browse"
		Me.cmdLogoBrowse.UseVisualStyleBackColor = False
		Me.txtLogo.AcceptsReturn = True
		Me.txtLogo.BackColor = System.Drawing.SystemColors.Window
		Me.txtLogo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLogo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLogo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLogo.Location = New System.Drawing.Point(36, 264)
		Me.txtLogo.MaxLength = 0
		Me.txtLogo.Name = "txtLogo"
		Me.txtLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLogo.Size = New System.Drawing.Size(129, 20)
		Me.txtLogo.TabIndex = 140
		Me.fraCostings.BackColor = System.Drawing.SystemColors.Control
		Me.fraCostings.Controls.Add(Me._optCosting_2)
		Me.fraCostings.Controls.Add(Me._optCosting_1)
		Me.fraCostings.Controls.Add(Me._optCosting_0)
		Me.fraCostings.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraCostings.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCostings.Location = New System.Drawing.Point(280, 88)
		Me.fraCostings.Name = "fraCostings"
		Me.fraCostings.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraCostings.Size = New System.Drawing.Size(249, 41)
		Me.fraCostings.TabIndex = 200
		Me.fraCostings.TabStop = False
		Me.fraCostings.Text = "Costings"
		Me._optCosting_2.BackColor = System.Drawing.SystemColors.Control
		Me._optCosting_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCosting_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCosting_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCosting.SetIndex(Me._optCosting_2, CType(2, Short))
		Me._optCosting_2.Location = New System.Drawing.Point(87, 16)
		Me._optCosting_2.Name = "_optCosting_2"
		Me._optCosting_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCosting_2.Size = New System.Drawing.Size(57, 17)
		Me._optCosting_2.TabIndex = 230
		Me._optCosting_2.TabStop = True
		Me._optCosting_2.Text = "Jobs"
		Me._optCosting_2.UseVisualStyleBackColor = False
		Me._optCosting_1.BackColor = System.Drawing.SystemColors.Control
		Me._optCosting_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCosting_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCosting_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCosting.SetIndex(Me._optCosting_1, CType(1, Short))
		Me._optCosting_1.Location = New System.Drawing.Point(150, 17)
		Me._optCosting_1.Name = "_optCosting_1"
		Me._optCosting_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCosting_1.Size = New System.Drawing.Size(89, 17)
		Me._optCosting_1.TabIndex = 220
		Me._optCosting_1.TabStop = True
		Me._optCosting_1.Text = "Pay and Bill"
		Me._optCosting_1.UseVisualStyleBackColor = False
		Me._optCosting_1.Visible = False
		Me._optCosting_0.BackColor = System.Drawing.SystemColors.Control
		Me._optCosting_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCosting_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCosting_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCosting.SetIndex(Me._optCosting_0, CType(0, Short))
		Me._optCosting_0.Location = New System.Drawing.Point(8, 16)
		Me._optCosting_0.Name = "_optCosting_0"
		Me._optCosting_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCosting_0.Size = New System.Drawing.Size(57, 17)
		Me._optCosting_0.TabIndex = 210
		Me._optCosting_0.TabStop = True
		Me._optCosting_0.Text = "None"
		Me._optCosting_0.UseVisualStyleBackColor = False
		Me.cboSection.BackColor = System.Drawing.SystemColors.Window
		Me.cboSection.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboSection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboSection.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSection.Location = New System.Drawing.Point(8, 24)
		Me.cboSection.Name = "cboSection"
		Me.cboSection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboSection.Size = New System.Drawing.Size(65, 22)
		Me.cboSection.TabIndex = 40
		Me.txtDescription.AcceptsReturn = True
		Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
		Me.txtDescription.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDescription.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDescription.Location = New System.Drawing.Point(72, 24)
		Me.txtDescription.MaxLength = 35
		Me.txtDescription.Name = "txtDescription"
		Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDescription.Size = New System.Drawing.Size(169, 20)
		Me.txtDescription.TabIndex = 50
		Me.txtClientNumber.AcceptsReturn = True
		Me.txtClientNumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtClientNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtClientNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtClientNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtClientNumber.Location = New System.Drawing.Point(144, 232)
		Me.txtClientNumber.MaxLength = 12
		Me.txtClientNumber.Name = "txtClientNumber"
		Me.txtClientNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtClientNumber.Size = New System.Drawing.Size(97, 20)
		Me.txtClientNumber.TabIndex = 130
		Me.fraHolCredits.BackColor = System.Drawing.SystemColors.Control
		Me.fraHolCredits.Controls.Add(Me.chkAllowHolAccRelease)
		Me.fraHolCredits.Controls.Add(Me.chkIncStatPayinHolCredits)
		Me.fraHolCredits.Controls.Add(Me.chkDisableHolCredWarning)
		Me.fraHolCredits.Controls.Add(Me.txtGPLimit)
		Me.fraHolCredits.Controls.Add(Me.txtHolidayGPPer)
		Me.fraHolCredits.Controls.Add(Me.lblGPLimit)
		Me.fraHolCredits.Controls.Add(Me.lblHolidayGPPer)
		Me.fraHolCredits.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraHolCredits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraHolCredits.Location = New System.Drawing.Point(280, 130)
		Me.fraHolCredits.Name = "fraHolCredits"
		Me.fraHolCredits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraHolCredits.Size = New System.Drawing.Size(249, 121)
		Me.fraHolCredits.TabIndex = 240
		Me.fraHolCredits.TabStop = False
		Me.fraHolCredits.Text = "Holiday Credits"
		Me.chkAllowHolAccRelease.BackColor = System.Drawing.SystemColors.Control
		Me.chkAllowHolAccRelease.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkAllowHolAccRelease.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAllowHolAccRelease.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAllowHolAccRelease.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAllowHolAccRelease.Location = New System.Drawing.Point(10, 98)
		Me.chkAllowHolAccRelease.Name = "chkAllowHolAccRelease"
		Me.chkAllowHolAccRelease.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAllowHolAccRelease.Size = New System.Drawing.Size(233, 20)
		Me.chkAllowHolAccRelease.TabIndex = 290
		Me.chkAllowHolAccRelease.Text = "Allow Holiday Accrual Release from Batch"
		Me.chkAllowHolAccRelease.UseVisualStyleBackColor = False
		Me.chkIncStatPayinHolCredits.BackColor = System.Drawing.SystemColors.Control
		Me.chkIncStatPayinHolCredits.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkIncStatPayinHolCredits.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkIncStatPayinHolCredits.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkIncStatPayinHolCredits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkIncStatPayinHolCredits.Location = New System.Drawing.Point(11, 74)
		Me.chkIncStatPayinHolCredits.Name = "chkIncStatPayinHolCredits"
		Me.chkIncStatPayinHolCredits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkIncStatPayinHolCredits.Size = New System.Drawing.Size(232, 25)
		Me.chkIncStatPayinHolCredits.TabIndex = 280
		Me.chkIncStatPayinHolCredits.Text = "Include Statutory Payments in Gross Pay"
		Me.chkIncStatPayinHolCredits.UseVisualStyleBackColor = False
		Me.chkDisableHolCredWarning.BackColor = System.Drawing.SystemColors.Control
		Me.chkDisableHolCredWarning.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkDisableHolCredWarning.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDisableHolCredWarning.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
	End Sub
#End Region 
End Class
