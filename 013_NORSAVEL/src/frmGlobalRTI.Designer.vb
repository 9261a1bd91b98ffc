<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGlobalRTI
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
        Me.components = New System.ComponentModel.Container()
        Me.lstCompany = New System.Windows.Forms.ListBox()
        Me.cboSection = New System.Windows.Forms.ComboBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me._lblFormLabel_11 = New System.Windows.Forms.Label()
        Me._lblFormLabel_12 = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSelectAll = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdInverseSelection = New System.Windows.Forms.Button()
        Me.cmdContinue = New System.Windows.Forms.Button()
        Me.frmCompany = New System.Windows.Forms.GroupBox()
        Me.cmdDeselectAll = New System.Windows.Forms.Button()
        Me.prgEmployeesProcessed = New System.Windows.Forms.ProgressBar()
        Me.fraPaySelection = New System.Windows.Forms.GroupBox()
        Me.mecTimeStamp = New System.Windows.Forms.MaskedTextBox()
        Me.lblTimeStamp = New System.Windows.Forms.Label()
        Me.fraEPS = New System.Windows.Forms.GroupBox()
        Me.chkYearEndDeclarations = New System.Windows.Forms.CheckBox()
        Me.cboEPSPayPeriod = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fraFPS = New System.Windows.Forms.GroupBox()
        Me.fraPayPeriod = New System.Windows.Forms.GroupBox()
        Me.cboFromPayPeriod = New System.Windows.Forms.ComboBox()
        Me.cboToPayPeriod = New System.Windows.Forms.ComboBox()
        Me.lblPayPeriod = New System.Windows.Forms.Label()
        Me.lblTaxPeriodEnd = New System.Windows.Forms.Label()
        Me.fraPayFrequency = New System.Windows.Forms.GroupBox()
        Me.optWeekly = New System.Windows.Forms.RadioButton()
        Me.opt2Weekly = New System.Windows.Forms.RadioButton()
        Me.opt4Weekly = New System.Windows.Forms.RadioButton()
        Me.optMonthly = New System.Windows.Forms.RadioButton()
        Me.lblTitle2 = New System.Windows.Forms.Label()
        Me.chkVSIPS = New System.Windows.Forms.CheckBox()
        Me.lblInfo = New System.Windows.Forms.Label()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmCompany.SuspendLayout()
        Me.fraPaySelection.SuspendLayout()
        Me.fraEPS.SuspendLayout()
        Me.fraFPS.SuspendLayout()
        Me.fraPayPeriod.SuspendLayout()
        Me.fraPayFrequency.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstCompany
        '
        Me.lstCompany.BackColor = System.Drawing.SystemColors.Window
        Me.lstCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCompany.ItemHeight = 14
        Me.lstCompany.Location = New System.Drawing.Point(8, 16)
        Me.lstCompany.Name = "lstCompany"
        Me.lstCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCompany.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCompany.Size = New System.Drawing.Size(225, 340)
        Me.lstCompany.TabIndex = 26
        '
        'cboSection
        '
        Me.cboSection.BackColor = System.Drawing.SystemColors.Window
        Me.cboSection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSection.Location = New System.Drawing.Point(16, 320)
        Me.cboSection.Name = "cboSection"
        Me.cboSection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSection.Size = New System.Drawing.Size(97, 22)
        Me.cboSection.TabIndex = 33
        Me.cboSection.Text = "cboSection"
        '
        'txtDescription
        '
        Me.txtDescription.AcceptsReturn = True
        Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescription.Location = New System.Drawing.Point(128, 320)
        Me.txtDescription.MaxLength = 35
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription.Size = New System.Drawing.Size(249, 20)
        Me.txtDescription.TabIndex = 32
        '
        '_lblFormLabel_11
        '
        Me._lblFormLabel_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_11, CType(11, Short))
        Me._lblFormLabel_11.Location = New System.Drawing.Point(128, 304)
        Me._lblFormLabel_11.Name = "_lblFormLabel_11"
        Me._lblFormLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_11.Size = New System.Drawing.Size(76, 17)
        Me._lblFormLabel_11.TabIndex = 35
        Me._lblFormLabel_11.Text = "Description"
        '
        '_lblFormLabel_12
        '
        Me._lblFormLabel_12.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_12, CType(12, Short))
        Me._lblFormLabel_12.Location = New System.Drawing.Point(16, 304)
        Me._lblFormLabel_12.Name = "_lblFormLabel_12"
        Me._lblFormLabel_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_12.Size = New System.Drawing.Size(76, 17)
        Me._lblFormLabel_12.TabIndex = 34
        Me._lblFormLabel_12.Text = "Section"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(28, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(0, 14)
        Me.lblTitle.TabIndex = 27
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelectAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectAll.Location = New System.Drawing.Point(7, 19)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelectAll.Size = New System.Drawing.Size(67, 37)
        Me.cmdSelectAll.TabIndex = 4
        Me.cmdSelectAll.Text = "&SelectAll"
        Me.ToolTip1.SetToolTip(Me.cmdSelectAll, "Click to exit without making any changes")
        Me.cmdSelectAll.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(291, 348)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(75, 39)
        Me.cmdCancel.TabIndex = 16
        Me.cmdCancel.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.cmdCancel, "Click to exit without making any changes")
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdInverseSelection
        '
        Me.cmdInverseSelection.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInverseSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInverseSelection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInverseSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInverseSelection.Location = New System.Drawing.Point(153, 19)
        Me.cmdInverseSelection.Name = "cmdInverseSelection"
        Me.cmdInverseSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInverseSelection.Size = New System.Drawing.Size(67, 37)
        Me.cmdInverseSelection.TabIndex = 6
        Me.cmdInverseSelection.Text = "&Inverse Selection"
        Me.ToolTip1.SetToolTip(Me.cmdInverseSelection, "Click to exit without making any changes")
        Me.cmdInverseSelection.UseVisualStyleBackColor = False
        '
        'cmdContinue
        '
        Me.cmdContinue.BackColor = System.Drawing.SystemColors.Control
        Me.cmdContinue.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdContinue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdContinue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdContinue.Location = New System.Drawing.Point(210, 348)
        Me.cmdContinue.Name = "cmdContinue"
        Me.cmdContinue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdContinue.Size = New System.Drawing.Size(75, 39)
        Me.cmdContinue.TabIndex = 15
        Me.cmdContinue.Text = "&Build XML"
        Me.ToolTip1.SetToolTip(Me.cmdContinue, "Click to process the requested employees")
        Me.cmdContinue.UseVisualStyleBackColor = False
        '
        'frmCompany
        '
        Me.frmCompany.BackColor = System.Drawing.SystemColors.Control
        Me.frmCompany.Controls.Add(Me.cmdDeselectAll)
        Me.frmCompany.Controls.Add(Me.cmdSelectAll)
        Me.frmCompany.Controls.Add(Me.cmdInverseSelection)
        Me.frmCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmCompany.Location = New System.Drawing.Point(8, 356)
        Me.frmCompany.Name = "frmCompany"
        Me.frmCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmCompany.Size = New System.Drawing.Size(225, 69)
        Me.frmCompany.TabIndex = 29
        Me.frmCompany.TabStop = False
        '
        'cmdDeselectAll
        '
        Me.cmdDeselectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeselectAll.Location = New System.Drawing.Point(80, 19)
        Me.cmdDeselectAll.Name = "cmdDeselectAll"
        Me.cmdDeselectAll.Size = New System.Drawing.Size(67, 37)
        Me.cmdDeselectAll.TabIndex = 7
        Me.cmdDeselectAll.Text = "&Deselect All"
        Me.cmdDeselectAll.UseVisualStyleBackColor = False
        '
        'prgEmployeesProcessed
        '
        Me.prgEmployeesProcessed.Location = New System.Drawing.Point(8, 256)
        Me.prgEmployeesProcessed.Name = "prgEmployeesProcessed"
        Me.prgEmployeesProcessed.Size = New System.Drawing.Size(369, 27)
        Me.prgEmployeesProcessed.TabIndex = 17
        '
        'fraPaySelection
        '
        Me.fraPaySelection.BackColor = System.Drawing.SystemColors.Control
        Me.fraPaySelection.Controls.Add(Me.mecTimeStamp)
        Me.fraPaySelection.Controls.Add(Me.lblTimeStamp)
        Me.fraPaySelection.Controls.Add(Me.fraEPS)
        Me.fraPaySelection.Controls.Add(Me.fraFPS)
        Me.fraPaySelection.Controls.Add(Me.chkVSIPS)
        Me.fraPaySelection.Controls.Add(Me.cboSection)
        Me.fraPaySelection.Controls.Add(Me.txtDescription)
        Me.fraPaySelection.Controls.Add(Me.cmdCancel)
        Me.fraPaySelection.Controls.Add(Me.cmdContinue)
        Me.fraPaySelection.Controls.Add(Me.prgEmployeesProcessed)
        Me.fraPaySelection.Controls.Add(Me._lblFormLabel_11)
        Me.fraPaySelection.Controls.Add(Me._lblFormLabel_12)
        Me.fraPaySelection.Controls.Add(Me.lblInfo)
        Me.fraPaySelection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPaySelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPaySelection.Location = New System.Drawing.Point(240, 8)
        Me.fraPaySelection.Name = "fraPaySelection"
        Me.fraPaySelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPaySelection.Size = New System.Drawing.Size(383, 420)
        Me.fraPaySelection.TabIndex = 28
        Me.fraPaySelection.TabStop = False
        '
        'mecTimeStamp
        '
        Me.mecTimeStamp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecTimeStamp.Location = New System.Drawing.Point(107, 367)
        Me.mecTimeStamp.Mask = "##/##/####"
        Me.mecTimeStamp.Name = "mecTimeStamp"
        Me.mecTimeStamp.Size = New System.Drawing.Size(76, 20)
        Me.mecTimeStamp.TabIndex = 130
        Me.mecTimeStamp.Tag = ""
        '
        'lblTimeStamp
        '
        Me.lblTimeStamp.BackColor = System.Drawing.SystemColors.Control
        Me.lblTimeStamp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTimeStamp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeStamp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimeStamp.Location = New System.Drawing.Point(104, 347)
        Me.lblTimeStamp.Name = "lblTimeStamp"
        Me.lblTimeStamp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTimeStamp.Size = New System.Drawing.Size(65, 17)
        Me.lblTimeStamp.TabIndex = 129
        Me.lblTimeStamp.Text = "Time Stamp"
        '
        'fraEPS
        '
        Me.fraEPS.Controls.Add(Me.chkYearEndDeclarations)
        Me.fraEPS.Controls.Add(Me.cboEPSPayPeriod)
        Me.fraEPS.Controls.Add(Me.Label1)
        Me.fraEPS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraEPS.Location = New System.Drawing.Point(16, 202)
        Me.fraEPS.Name = "fraEPS"
        Me.fraEPS.Size = New System.Drawing.Size(361, 48)
        Me.fraEPS.TabIndex = 128
        Me.fraEPS.TabStop = False
        Me.fraEPS.Text = "Select period to create EPS XML documents for"
        '
        'chkYearEndDeclarations
        '
        Me.chkYearEndDeclarations.AutoSize = True
        Me.chkYearEndDeclarations.Location = New System.Drawing.Point(131, 21)
        Me.chkYearEndDeclarations.Name = "chkYearEndDeclarations"
        Me.chkYearEndDeclarations.Size = New System.Drawing.Size(218, 18)
        Me.chkYearEndDeclarations.TabIndex = 34
        Me.chkYearEndDeclarations.Text = "Year End Declarations for all companies"
        Me.chkYearEndDeclarations.UseVisualStyleBackColor = True
        Me.chkYearEndDeclarations.Visible = False
        '
        'cboEPSPayPeriod
        '
        Me.cboEPSPayPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.cboEPSPayPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEPSPayPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEPSPayPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEPSPayPeriod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEPSPayPeriod.Location = New System.Drawing.Point(72, 19)
        Me.cboEPSPayPeriod.Name = "cboEPSPayPeriod"
        Me.cboEPSPayPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEPSPayPeriod.Size = New System.Drawing.Size(41, 22)
        Me.cboEPSPayPeriod.TabIndex = 32
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(77, 32)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Pay Period"
        '
        'fraFPS
        '
        Me.fraFPS.Controls.Add(Me.fraPayPeriod)
        Me.fraFPS.Controls.Add(Me.fraPayFrequency)
        Me.fraFPS.Controls.Add(Me.lblTitle2)
        Me.fraFPS.Location = New System.Drawing.Point(16, 21)
        Me.fraFPS.Name = "fraFPS"
        Me.fraFPS.Size = New System.Drawing.Size(361, 175)
        Me.fraFPS.TabIndex = 127
        Me.fraFPS.TabStop = False
        '
        'fraPayPeriod
        '
        Me.fraPayPeriod.BackColor = System.Drawing.SystemColors.Control
        Me.fraPayPeriod.Controls.Add(Me.cboFromPayPeriod)
        Me.fraPayPeriod.Controls.Add(Me.cboToPayPeriod)
        Me.fraPayPeriod.Controls.Add(Me.lblPayPeriod)
        Me.fraPayPeriod.Controls.Add(Me.lblTaxPeriodEnd)
        Me.fraPayPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPayPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPayPeriod.Location = New System.Drawing.Point(184, 51)
        Me.fraPayPeriod.Name = "fraPayPeriod"
        Me.fraPayPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayPeriod.Size = New System.Drawing.Size(127, 105)
        Me.fraPayPeriod.TabIndex = 30
        Me.fraPayPeriod.TabStop = False
        Me.fraPayPeriod.Text = "Pay Period"
        '
        'cboFromPayPeriod
        '
        Me.cboFromPayPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.cboFromPayPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFromPayPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFromPayPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFromPayPeriod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFromPayPeriod.Location = New System.Drawing.Point(74, 24)
        Me.cboFromPayPeriod.Name = "cboFromPayPeriod"
        Me.cboFromPayPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFromPayPeriod.Size = New System.Drawing.Size(41, 22)
        Me.cboFromPayPeriod.TabIndex = 29
        '
        'cboToPayPeriod
        '
        Me.cboToPayPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.cboToPayPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboToPayPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboToPayPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboToPayPeriod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboToPayPeriod.Location = New System.Drawing.Point(74, 56)
        Me.cboToPayPeriod.Name = "cboToPayPeriod"
        Me.cboToPayPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboToPayPeriod.Size = New System.Drawing.Size(42, 22)
        Me.cboToPayPeriod.TabIndex = 28
        '
        'lblPayPeriod
        '
        Me.lblPayPeriod.BackColor = System.Drawing.Color.Transparent
        Me.lblPayPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPayPeriod.Location = New System.Drawing.Point(8, 24)
        Me.lblPayPeriod.Name = "lblPayPeriod"
        Me.lblPayPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPayPeriod.Size = New System.Drawing.Size(77, 32)
        Me.lblPayPeriod.TabIndex = 31
        Me.lblPayPeriod.Text = "Pay Period"
        '
        'lblTaxPeriodEnd
        '
        Me.lblTaxPeriodEnd.BackColor = System.Drawing.SystemColors.Control
        Me.lblTaxPeriodEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTaxPeriodEnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxPeriodEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxPeriodEnd.Location = New System.Drawing.Point(8, 56)
        Me.lblTaxPeriodEnd.Name = "lblTaxPeriodEnd"
        Me.lblTaxPeriodEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTaxPeriodEnd.Size = New System.Drawing.Size(60, 22)
        Me.lblTaxPeriodEnd.TabIndex = 30
        Me.lblTaxPeriodEnd.Text = "End"
        '
        'fraPayFrequency
        '
        Me.fraPayFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.fraPayFrequency.Controls.Add(Me.optWeekly)
        Me.fraPayFrequency.Controls.Add(Me.opt2Weekly)
        Me.fraPayFrequency.Controls.Add(Me.opt4Weekly)
        Me.fraPayFrequency.Controls.Add(Me.optMonthly)
        Me.fraPayFrequency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPayFrequency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPayFrequency.Location = New System.Drawing.Point(72, 51)
        Me.fraPayFrequency.Name = "fraPayFrequency"
        Me.fraPayFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayFrequency.Size = New System.Drawing.Size(105, 105)
        Me.fraPayFrequency.TabIndex = 28
        Me.fraPayFrequency.TabStop = False
        Me.fraPayFrequency.Text = "Pay Frequency"
        '
        'optWeekly
        '
        Me.optWeekly.BackColor = System.Drawing.SystemColors.Control
        Me.optWeekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.optWeekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optWeekly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optWeekly.Location = New System.Drawing.Point(8, 37)
        Me.optWeekly.Name = "optWeekly"
        Me.optWeekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optWeekly.Size = New System.Drawing.Size(87, 17)
        Me.optWeekly.TabIndex = 8
        Me.optWeekly.TabStop = True
        Me.optWeekly.Text = "Weekly"
        Me.optWeekly.UseVisualStyleBackColor = False
        '
        'opt2Weekly
        '
        Me.opt2Weekly.BackColor = System.Drawing.SystemColors.Control
        Me.opt2Weekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt2Weekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt2Weekly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt2Weekly.Location = New System.Drawing.Point(8, 58)
        Me.opt2Weekly.Name = "opt2Weekly"
        Me.opt2Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt2Weekly.Size = New System.Drawing.Size(87, 17)
        Me.opt2Weekly.TabIndex = 9
        Me.opt2Weekly.TabStop = True
        Me.opt2Weekly.Text = "2 Weekly"
        Me.opt2Weekly.UseVisualStyleBackColor = False
        '
        'opt4Weekly
        '
        Me.opt4Weekly.BackColor = System.Drawing.SystemColors.Control
        Me.opt4Weekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt4Weekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt4Weekly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt4Weekly.Location = New System.Drawing.Point(8, 80)
        Me.opt4Weekly.Name = "opt4Weekly"
        Me.opt4Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt4Weekly.Size = New System.Drawing.Size(87, 17)
        Me.opt4Weekly.TabIndex = 10
        Me.opt4Weekly.TabStop = True
        Me.opt4Weekly.Text = "4 Weekly"
        Me.opt4Weekly.UseVisualStyleBackColor = False
        '
        'optMonthly
        '
        Me.optMonthly.BackColor = System.Drawing.SystemColors.Control
        Me.optMonthly.Cursor = System.Windows.Forms.Cursors.Default
        Me.optMonthly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMonthly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMonthly.Location = New System.Drawing.Point(8, 17)
        Me.optMonthly.Name = "optMonthly"
        Me.optMonthly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optMonthly.Size = New System.Drawing.Size(87, 17)
        Me.optMonthly.TabIndex = 7
        Me.optMonthly.TabStop = True
        Me.optMonthly.Text = "Monthly"
        Me.optMonthly.UseVisualStyleBackColor = False
        '
        'lblTitle2
        '
        Me.lblTitle2.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitle2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle2.Location = New System.Drawing.Point(18, 19)
        Me.lblTitle2.Name = "lblTitle2"
        Me.lblTitle2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle2.Size = New System.Drawing.Size(257, 33)
        Me.lblTitle2.TabIndex = 29
        Me.lblTitle2.Text = "Select Pay frequency and  pay period range to build RTI XML documents for."
        '
        'chkVSIPS
        '
        Me.chkVSIPS.AutoSize = True
        Me.chkVSIPS.Location = New System.Drawing.Point(19, 359)
        Me.chkVSIPS.Name = "chkVSIPS"
        Me.chkVSIPS.Size = New System.Drawing.Size(56, 18)
        Me.chkVSIPS.TabIndex = 126
        Me.chkVSIPS.Text = "VSIPS"
        Me.chkVSIPS.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Control
        Me.lblInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInfo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo.Location = New System.Drawing.Point(16, 232)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInfo.Size = New System.Drawing.Size(297, 33)
        Me.lblInfo.TabIndex = 24
        '
        'frmGlobalRTI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(639, 428)
        Me.Controls.Add(Me.lstCompany)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.frmCompany)
        Me.Controls.Add(Me.fraPaySelection)
        Me.KeyPreview = True
        Me.Name = "frmGlobalRTI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmGlobalRTI"
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmCompany.ResumeLayout(False)
        Me.fraPaySelection.ResumeLayout(False)
        Me.fraPaySelection.PerformLayout()
        Me.fraEPS.ResumeLayout(False)
        Me.fraEPS.PerformLayout()
        Me.fraFPS.ResumeLayout(False)
        Me.fraPayPeriod.ResumeLayout(False)
        Me.fraPayFrequency.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents lstCompany As System.Windows.Forms.ListBox
    Public WithEvents cboSection As System.Windows.Forms.ComboBox
    Public WithEvents txtDescription As System.Windows.Forms.TextBox
    Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents _lblFormLabel_11 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_12 As System.Windows.Forms.Label
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdSelectAll As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdInverseSelection As System.Windows.Forms.Button
    Public WithEvents cmdContinue As System.Windows.Forms.Button
    Public WithEvents frmCompany As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDeselectAll As System.Windows.Forms.Button
    Public WithEvents prgEmployeesProcessed As System.Windows.Forms.ProgressBar
    Public WithEvents fraPaySelection As System.Windows.Forms.GroupBox
    Public WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents chkVSIPS As System.Windows.Forms.CheckBox
    Friend WithEvents fraEPS As System.Windows.Forms.GroupBox
    Public WithEvents cboEPSPayPeriod As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fraFPS As System.Windows.Forms.GroupBox
    Public WithEvents fraPayPeriod As System.Windows.Forms.GroupBox
    Public WithEvents cboFromPayPeriod As System.Windows.Forms.ComboBox
    Public WithEvents cboToPayPeriod As System.Windows.Forms.ComboBox
    Public WithEvents lblPayPeriod As System.Windows.Forms.Label
    Public WithEvents lblTaxPeriodEnd As System.Windows.Forms.Label
    Public WithEvents fraPayFrequency As System.Windows.Forms.GroupBox
    Public WithEvents optWeekly As System.Windows.Forms.RadioButton
    Public WithEvents opt2Weekly As System.Windows.Forms.RadioButton
    Public WithEvents opt4Weekly As System.Windows.Forms.RadioButton
    Public WithEvents optMonthly As System.Windows.Forms.RadioButton
    Public WithEvents lblTitle2 As System.Windows.Forms.Label
    Friend WithEvents chkYearEndDeclarations As System.Windows.Forms.CheckBox
    Public WithEvents mecTimeStamp As System.Windows.Forms.MaskedTextBox
    Public WithEvents lblTimeStamp As System.Windows.Forms.Label
End Class
