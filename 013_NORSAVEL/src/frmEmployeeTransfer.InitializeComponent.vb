' Lays out a fixed dialog for choosing employees, a target company, a transfer-date option and
' pay-period start values, and exposes a Populated flag stored in mblnPopulated.
Partial Friend Class frmEmployeeTransfer
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.fraTransferDate = New System.Windows.Forms.GroupBox
        Me.chkTUPETransfer = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.radLeavers = New System.Windows.Forms.RadioButton
        Me.radYearToDate = New System.Windows.Forms.RadioButton
        Me.mecTransferDate = New System.Windows.Forms.MaskedTextBox
        Me.cmdTransfer = New System.Windows.Forms.Button
        Me.fraStartWeeksMonths = New System.Windows.Forms.GroupBox
        Me.txtMonthlyStart = New System.Windows.Forms.TextBox
        Me.txt4WeeklyStart = New System.Windows.Forms.TextBox
        Me.txt2WeeklyStart = New System.Windows.Forms.TextBox
        Me.txtWeeklyStart = New System.Windows.Forms.TextBox
        Me._lblFormLabel_2 = New System.Windows.Forms.Label
        Me._lblFormLabel_1 = New System.Windows.Forms.Label
        Me.lblFormaLabel = New System.Windows.Forms.Label
        Me._lblFormLabel_0 = New System.Windows.Forms.Label
        Me.fraCompanies = New System.Windows.Forms.GroupBox
        Me.cboCompanys = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.fraEmployees = New System.Windows.Forms.GroupBox
        Me.lstEmployees = New System.Windows.Forms.ListBox
        Me.chkSelectAll = New System.Windows.Forms.CheckBox
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.optTransfer = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.chkTransferAEPension = New System.Windows.Forms.CheckBox
        Me.fraTransferDate.SuspendLayout()
        Me.fraStartWeeksMonths.SuspendLayout()
        Me.fraCompanies.SuspendLayout()
        Me.fraEmployees.SuspendLayout()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optTransfer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 446)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(313, 17)
        Me.ProgressBar1.TabIndex = 20
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(328, 446)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(73, 33)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'fraTransferDate
        '
        Me.fraTransferDate.BackColor = System.Drawing.SystemColors.Control
        Me.fraTransferDate.Controls.Add(Me.chkTUPETransfer)
        Me.fraTransferDate.Controls.Add(Me.Label2)
        Me.fraTransferDate.Controls.Add(Me.radLeavers)
        Me.fraTransferDate.Controls.Add(Me.radYearToDate)
        Me.fraTransferDate.Controls.Add(Me.mecTransferDate)
        Me.fraTransferDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTransferDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTransferDate.Location = New System.Drawing.Point(240, 136)
        Me.fraTransferDate.Name = "fraTransferDate"
        Me.fraTransferDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTransferDate.Size = New System.Drawing.Size(259, 108)
        Me.fraTransferDate.TabIndex = 19
        Me.fraTransferDate.TabStop = False
        Me.fraTransferDate.Text = "Transfer date"
        '
        'chkTUPETransfer
        '
        Me.chkTUPETransfer.AutoSize = True
        Me.chkTUPETransfer.Location = New System.Drawing.Point(93, 82)
        Me.chkTUPETransfer.Name = "chkTUPETransfer"
        Me.chkTUPETransfer.Size = New System.Drawing.Size(160, 18)
        Me.chkTUPETransfer.TabIndex = 9
        Me.chkTUPETransfer.Text = "TUPE transfer date required"
        Me.chkTUPETransfer.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 14)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Leave Date"
        '
        'radLeavers
        '
        Me.radLeavers.AutoSize = True
        Me.radLeavers.Location = New System.Drawing.Point(8, 45)
        Me.radLeavers.Name = "radLeavers"
        Me.radLeavers.Size = New System.Drawing.Size(108, 18)
        Me.radLeavers.TabIndex = 7
        Me.radLeavers.TabStop = True
        Me.radLeavers.Text = "Treat as Leavers"
        Me.radLeavers.UseVisualStyleBackColor = True
        '
        'radYearToDate
        '
        Me.radYearToDate.AutoSize = True
        Me.radYearToDate.Location = New System.Drawing.Point(8, 19)
        Me.radYearToDate.Name = "radYearToDate"
        Me.radYearToDate.Size = New System.Drawing.Size(197, 18)
        Me.radYearToDate.TabIndex = 6
        Me.radYearToDate.TabStop = True
        Me.radYearToDate.Text = "Transfer all Year To Date Infomation"
        Me.radYearToDate.UseVisualStyleBackColor = True
        '
        'mecTransferDate
        '
        Me.mecTransferDate.AllowPromptAsInput = False
        Me.mecTransferDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecTransferDate.Location = New System.Drawing.Point(9, 82)
        Me.mecTransferDate.Mask = "##/##/####"
        Me.mecTransferDate.Name = "mecTransferDate"
        Me.mecTransferDate.Size = New System.Drawing.Size(73, 20)
        Me.mecTransferDate.TabIndex = 5
        '
        'cmdTransfer
        '
        Me.cmdTransfer.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTransfer.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTransfer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTransfer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTransfer.Location = New System.Drawing.Point(408, 446)
        Me.cmdTransfer.Name = "cmdTransfer"
        Me.cmdTransfer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTransfer.Size = New System.Drawing.Size(73, 33)
        Me.cmdTransfer.TabIndex = 11
        Me.cmdTransfer.Text = "Transfer"
        Me.cmdTransfer.UseVisualStyleBackColor = False
        '
        'fraStartWeeksMonths
        '
        Me.fraStartWeeksMonths.BackColor = System.Drawing.SystemColors.Control
        Me.fraStartWeeksMonths.Controls.Add(Me.txtMonthlyStart)
        Me.fraStartWeeksMonths.Controls.Add(Me.txt4WeeklyStart)
        Me.fraStartWeeksMonths.Controls.Add(Me.txt2WeeklyStart)
        Me.fraStartWeeksMonths.Controls.Add(Me.txtWeeklyStart)
        Me.fraStartWeeksMonths.Controls.Add(Me._lblFormLabel_2)
        Me.fraStartWeeksMonths.Controls.Add(Me._lblFormLabel_1)
        Me.fraStartWeeksMonths.Controls.Add(Me.lblFormaLabel)
        Me.fraStartWeeksMonths.Controls.Add(Me._lblFormLabel_0)
        Me.fraStartWeeksMonths.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraStartWeeksMonths.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraStartWeeksMonths.Location = New System.Drawing.Point(240, 289)
        Me.fraStartWeeksMonths.Name = "fraStartWeeksMonths"
        Me.fraStartWeeksMonths.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraStartWeeksMonths.Size = New System.Drawing.Size(259, 151)
        Me.fraStartWeeksMonths.TabIndex = 14
        Me.fraStartWeeksMonths.TabStop = False
        Me.fraStartWeeksMonths.Text = "Start Weeks and Months"
        '
        'txtMonthlyStart
        '
        Me.txtMonthlyStart.AcceptsReturn = True
        Me.txtMonthlyStart.BackColor = System.Drawing.SystemColors.Window
        Me.txtMonthlyStart.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMonthlyStart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonthlyStart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMonthlyStart.Location = New System.Drawing.Point(176, 118)
        Me.txtMonthlyStart.MaxLength = 0
        Me.txtMonthlyStart.Name = "txtMonthlyStart"
        Me.txtMonthlyStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMonthlyStart.Size = New System.Drawing.Size(33, 20)
        Me.txtMonthlyStart.TabIndex = 9
        Me.txtMonthlyStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt4WeeklyStart
        '
        Me.txt4WeeklyStart.AcceptsReturn = True
        Me.txt4WeeklyStart.BackColor = System.Drawing.SystemColors.Window
        Me.txt4WeeklyStart.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt4WeeklyStart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt4WeeklyStart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt4WeeklyStart.Location = New System.Drawing.Point(176, 85)
        Me.txt4WeeklyStart.MaxLength = 0
        Me.txt4WeeklyStart.Name = "txt4WeeklyStart"
        Me.txt4WeeklyStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt4WeeklyStart.Size = New System.Drawing.Size(33, 20)
        Me.txt4WeeklyStart.TabIndex = 8
        Me.txt4WeeklyStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt2WeeklyStart
        '
        Me.txt2WeeklyStart.AcceptsReturn = True
        Me.txt2WeeklyStart.BackColor = System.Drawing.SystemColors.Window
        Me.txt2WeeklyStart.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt2WeeklyStart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2WeeklyStart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt2WeeklyStart.Location = New System.Drawing.Point(176, 52)
        Me.txt2WeeklyStart.MaxLength = 0
        Me.txt2WeeklyStart.Name = "txt2WeeklyStart"
        Me.txt2WeeklyStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2WeeklyStart.Size = New System.Drawing.Size(33, 20)
        Me.txt2WeeklyStart.TabIndex = 7
        Me.txt2WeeklyStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWeeklyStart
        '
        Me.txtWeeklyStart.AcceptsReturn = True
        Me.txtWeeklyStart.BackColor = System.Drawing.SystemColors.Window
        Me.txtWeeklyStart.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeeklyStart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeeklyStart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWeeklyStart.Location = New System.Drawing.Point(176, 16)
        Me.txtWeeklyStart.MaxLength = 0
        Me.txtWeeklyStart.Name = "txtWeeklyStart"
        Me.txtWeeklyStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeeklyStart.Size = New System.Drawing.Size(33, 20)
        Me.txtWeeklyStart.TabIndex = 6
        Me.txtWeeklyStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblFormLabel_2
        '
        Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
        Me._lblFormLabel_2.Location = New System.Drawing.Point(24, 85)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(137, 33)
        Me._lblFormLabel_2.TabIndex = 18
        Me._lblFormLabel_2.Text = "Start Week for 4-Weekly paid employees"
        '
        '_lblFormLabel_1
        '
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
        Me._lblFormLabel_1.Location = New System.Drawing.Point(24, 52)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(137, 33)
        Me._lblFormLabel_1.TabIndex = 17
        Me._lblFormLabel_1.Text = "Start Week for 2-Weekly paid employees"
        '
        'lblFormaLabel
        '
        Me.lblFormaLabel.BackColor = System.Drawing.SystemColors.Control
        Me.lblFormaLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormaLabel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormaLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormaLabel.Location = New System.Drawing.Point(24, 118)
        Me.lblFormaLabel.Name = "lblFormaLabel"
        Me.lblFormaLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormaLabel.Size = New System.Drawing.Size(137, 33)
        Me.lblFormaLabel.TabIndex = 16
        Me.lblFormaLabel.Text = "Start Month for monthly paid employees"
        '
        '_lblFormLabel_0
        '
        Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
        Me._lblFormLabel_0.Location = New System.Drawing.Point(24, 16)
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.Size = New System.Drawing.Size(153, 33)
        Me._lblFormLabel_0.TabIndex = 15
        Me._lblFormLabel_0.Text = "Start Week for Weekly paid employees"
        '
        'fraCompanies
        '
        Me.fraCompanies.BackColor = System.Drawing.SystemColors.Control
        Me.fraCompanies.Controls.Add(Me.cboCompanys)
        Me.fraCompanies.Controls.Add(Me.Label1)
        Me.fraCompanies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCompanies.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCompanies.Location = New System.Drawing.Point(240, 8)
        Me.fraCompanies.Name = "fraCompanies"
        Me.fraCompanies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCompanies.Size = New System.Drawing.Size(259, 121)
        Me.fraCompanies.TabIndex = 13
        Me.fraCompanies.TabStop = False
        Me.fraCompanies.Text = "Company to transfer to"
        '
        'cboCompanys
        '
        Me.cboCompanys.BackColor = System.Drawing.SystemColors.Window
        Me.cboCompanys.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCompanys.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCompanys.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCompanys.Location = New System.Drawing.Point(16, 72)
        Me.cboCompanys.Name = "cboCompanys"
        Me.cboCompanys.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCompanys.Size = New System.Drawing.Size(193, 22)
        Me.cboCompanys.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(129, 41)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Select company or         enter new company name:"
        '
        'fraEmployees
        '
        Me.fraEmployees.BackColor = System.Drawing.SystemColors.Control
        Me.fraEmployees.Controls.Add(Me.lstEmployees)
        Me.fraEmployees.Controls.Add(Me.chkSelectAll)
        Me.fraEmployees.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraEmployees.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraEmployees.Location = New System.Drawing.Point(8, 8)
        Me.fraEmployees.Name = "fraEmployees"
        Me.fraEmployees.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraEmployees.Size = New System.Drawing.Size(225, 393)
        Me.fraEmployees.TabIndex = 12
        Me.fraEmployees.TabStop = False
        Me.fraEmployees.Text = "Employees to Transfer"
        '
        'lstEmployees
        '
        Me.lstEmployees.BackColor = System.Drawing.SystemColors.Window
        Me.lstEmployees.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstEmployees.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstEmployees.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstEmployees.ItemHeight = 14
        Me.lstEmployees.Location = New System.Drawing.Point(16, 24)
        Me.lstEmployees.Name = "lstEmployees"
        Me.lstEmployees.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstEmployees.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstEmployees.Size = New System.Drawing.Size(193, 312)
        Me.lstEmployees.TabIndex = 0
        '
        'chkSelectAll
        '
        Me.chkSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.chkSelectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSelectAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSelectAll.Location = New System.Drawing.Point(32, 352)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSelectAll.Size = New System.Drawing.Size(121, 17)
        Me.chkSelectAll.TabIndex = 1
        Me.chkSelectAll.Text = "Select all"
        Me.chkSelectAll.UseVisualStyleBackColor = False
        '
        'chkTransferAEPension
        '
        Me.chkTransferAEPension.AutoSize = True
        Me.chkTransferAEPension.Checked = True
        Me.chkTransferAEPension.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTransferAEPension.Location = New System.Drawing.Point(248, 250)
        Me.chkTransferAEPension.Name = "chkTransferAEPension"
        Me.chkTransferAEPension.Size = New System.Drawing.Size(125, 18)
        Me.chkTransferAEPension.TabIndex = 21
        Me.chkTransferAEPension.Text = "Transfer AE Pension"
        Me.chkTransferAEPension.UseVisualStyleBackColor = True
        '
        'frmEmployeeTransfer
        '
        Me.AcceptButton = Me.cmdTransfer
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(511, 486)
        Me.Controls.Add(Me.chkTransferAEPension)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.fraTransferDate)
        Me.Controls.Add(Me.cmdTransfer)
        Me.Controls.Add(Me.fraStartWeeksMonths)
        Me.Controls.Add(Me.fraCompanies)
        Me.Controls.Add(Me.fraEmployees)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, "19")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me, "19")
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEmployeeTransfer"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Transfer Employees to another company"
        Me.fraTransferDate.ResumeLayout(False)
        Me.fraTransferDate.PerformLayout()
        Me.fraStartWeeksMonths.ResumeLayout(False)
        Me.fraStartWeeksMonths.PerformLayout()
        Me.fraCompanies.ResumeLayout(False)
        Me.fraEmployees.ResumeLayout(False)
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optTransfer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
    ''' <summary>
    ''' Plain flag; setting it loads nothing.
    ''' </summary>
    Public Property Populated() As Boolean
        Get
            Return mblnPopulated
        End Get
        Set(ByVal value As Boolean)
            mblnPopulated = value
        End Set
    End Property
End Class
