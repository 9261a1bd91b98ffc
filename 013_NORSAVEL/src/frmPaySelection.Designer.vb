<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPaySelection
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
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdSelectAll As System.Windows.Forms.Button
    Public WithEvents cmdInverseSelection As System.Windows.Forms.Button
    Public WithEvents frmCompany As System.Windows.Forms.GroupBox
    Public WithEvents cboSection As System.Windows.Forms.ComboBox
    Public WithEvents txtDescription As System.Windows.Forms.TextBox
    Public WithEvents cboFromPayPeriod As System.Windows.Forms.ComboBox
    Public WithEvents cboToPayPeriod As System.Windows.Forms.ComboBox
    Public WithEvents lblPayPeriod As System.Windows.Forms.Label
    Public WithEvents lblTaxPeriodEnd As System.Windows.Forms.Label
    Public WithEvents fraPayPeriod As System.Windows.Forms.GroupBox
    Public WithEvents txtCompaniesCount As System.Windows.Forms.TextBox
    Public WithEvents cmdRecalculate As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdContinue As System.Windows.Forms.Button
    Public WithEvents optWeekly As System.Windows.Forms.RadioButton
    Public WithEvents opt2Weekly As System.Windows.Forms.RadioButton
    Public WithEvents opt4Weekly As System.Windows.Forms.RadioButton
    Public WithEvents optMonthly As System.Windows.Forms.RadioButton
    Public WithEvents fraPayFrequency As System.Windows.Forms.GroupBox
    Public WithEvents optPayAll As System.Windows.Forms.RadioButton
    Public WithEvents optCloseAll As System.Windows.Forms.RadioButton
    Public WithEvents fraAction As System.Windows.Forms.GroupBox
    Public WithEvents prgEmployeesProcessed As System.Windows.Forms.ProgressBar
    Public WithEvents lblDesc As System.Windows.Forms.Label
    Public WithEvents lblSection As System.Windows.Forms.Label
    Public WithEvents lblInfo As System.Windows.Forms.Label
    Public WithEvents lblCompanyCount As System.Windows.Forms.Label
    Public WithEvents lblTitle2 As System.Windows.Forms.Label
    Public WithEvents fraPaySelection As System.Windows.Forms.GroupBox
    Public WithEvents lstCompany As System.Windows.Forms.ListBox
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSelectAll = New System.Windows.Forms.Button()
        Me.cmdInverseSelection = New System.Windows.Forms.Button()
        Me.cmdRecalculate = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdContinue = New System.Windows.Forms.Button()
        Me.frmCompany = New System.Windows.Forms.GroupBox()
        Me.cmdDeselectAll = New System.Windows.Forms.Button()
        Me.fraPaySelection = New System.Windows.Forms.GroupBox()
        Me.fraPayslipdate = New System.Windows.Forms.GroupBox()
        Me.mecEndDate = New System.Windows.Forms.MaskedTextBox()
        Me.mecStartDate = New System.Windows.Forms.MaskedTextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboSection = New System.Windows.Forms.ComboBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.fraPayPeriod = New System.Windows.Forms.GroupBox()
        Me.chkExcludeOnHold = New System.Windows.Forms.CheckBox()
        Me.cboFromPayPeriod = New System.Windows.Forms.ComboBox()
        Me.cboToPayPeriod = New System.Windows.Forms.ComboBox()
        Me.lblPayPeriod = New System.Windows.Forms.Label()
        Me.lblTaxPeriodEnd = New System.Windows.Forms.Label()
        Me.txtCompaniesCount = New System.Windows.Forms.TextBox()
        Me.fraPayFrequency = New System.Windows.Forms.GroupBox()
        Me.radAnnual = New System.Windows.Forms.RadioButton()
        Me.radHalfYearly = New System.Windows.Forms.RadioButton()
        Me.radQuarterly = New System.Windows.Forms.RadioButton()
        Me.optWeekly = New System.Windows.Forms.RadioButton()
        Me.opt2Weekly = New System.Windows.Forms.RadioButton()
        Me.opt4Weekly = New System.Windows.Forms.RadioButton()
        Me.optMonthly = New System.Windows.Forms.RadioButton()
        Me.fraAction = New System.Windows.Forms.GroupBox()
        Me.optPayAll = New System.Windows.Forms.RadioButton()
        Me.optCloseAll = New System.Windows.Forms.RadioButton()
        Me.prgEmployeesProcessed = New System.Windows.Forms.ProgressBar()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.lblSection = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lblCompanyCount = New System.Windows.Forms.Label()
        Me.lblTitle2 = New System.Windows.Forms.Label()
        Me.lstCompany = New System.Windows.Forms.ListBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.fraProcess = New System.Windows.Forms.GroupBox()
        Me.optProcessAllWorkers = New System.Windows.Forms.RadioButton()
        Me.optProcessCISOnly = New System.Windows.Forms.RadioButton()
        Me.optProcessPAYEOnly = New System.Windows.Forms.RadioButton()
        Me.frmCompany.SuspendLayout()
        Me.fraPaySelection.SuspendLayout()
        Me.fraPayslipdate.SuspendLayout()
        Me.fraPayPeriod.SuspendLayout()
        Me.fraPayFrequency.SuspendLayout()
        Me.fraAction.SuspendLayout()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraProcess.SuspendLayout()
        Me.SuspendLayout()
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
        'cmdRecalculate
        '
        Me.cmdRecalculate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRecalculate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRecalculate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRecalculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRecalculate.Location = New System.Drawing.Point(40, 426)
        Me.cmdRecalculate.Name = "cmdRecalculate"
        Me.cmdRecalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRecalculate.Size = New System.Drawing.Size(75, 39)
        Me.cmdRecalculate.TabIndex = 14
        Me.cmdRecalculate.Text = "&Recalculate Totals"
        Me.ToolTip1.SetToolTip(Me.cmdRecalculate, "Click to exit without making any changes")
        Me.cmdRecalculate.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.CausesValidation = False
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(200, 426)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(75, 39)
        Me.cmdCancel.TabIndex = 16
        Me.cmdCancel.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.cmdCancel, "Click to exit without making any changes")
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdContinue
        '
        Me.cmdContinue.BackColor = System.Drawing.SystemColors.Control
        Me.cmdContinue.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdContinue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdContinue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdContinue.Location = New System.Drawing.Point(119, 426)
        Me.cmdContinue.Name = "cmdContinue"
        Me.cmdContinue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdContinue.Size = New System.Drawing.Size(75, 39)
        Me.cmdContinue.TabIndex = 15
        Me.cmdContinue.Text = "&Pay All"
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
        Me.frmCompany.Location = New System.Drawing.Point(8, 498)
        Me.frmCompany.Name = "frmCompany"
        Me.frmCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmCompany.Size = New System.Drawing.Size(225, 69)
        Me.frmCompany.TabIndex = 25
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
        'fraPaySelection
        '
        Me.fraPaySelection.BackColor = System.Drawing.SystemColors.Control
        Me.fraPaySelection.Controls.Add(Me.fraPayslipdate)
        Me.fraPaySelection.Controls.Add(Me.cboSection)
        Me.fraPaySelection.Controls.Add(Me.txtDescription)
        Me.fraPaySelection.Controls.Add(Me.fraPayPeriod)
        Me.fraPaySelection.Controls.Add(Me.txtCompaniesCount)
        Me.fraPaySelection.Controls.Add(Me.cmdRecalculate)
        Me.fraPaySelection.Controls.Add(Me.cmdCancel)
        Me.fraPaySelection.Controls.Add(Me.cmdContinue)
        Me.fraPaySelection.Controls.Add(Me.fraPayFrequency)
        Me.fraPaySelection.Controls.Add(Me.fraAction)
        Me.fraPaySelection.Controls.Add(Me.prgEmployeesProcessed)
        Me.fraPaySelection.Controls.Add(Me.lblDesc)
        Me.fraPaySelection.Controls.Add(Me.lblSection)
        Me.fraPaySelection.Controls.Add(Me.lblInfo)
        Me.fraPaySelection.Controls.Add(Me.lblCompanyCount)
        Me.fraPaySelection.Controls.Add(Me.lblTitle2)
        Me.fraPaySelection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPaySelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPaySelection.Location = New System.Drawing.Point(243, 69)
        Me.fraPaySelection.Name = "fraPaySelection"
        Me.fraPaySelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPaySelection.Size = New System.Drawing.Size(321, 498)
        Me.fraPaySelection.TabIndex = 19
        Me.fraPaySelection.TabStop = False
        '
        'fraPayslipdate
        '
        Me.fraPayslipdate.BackColor = System.Drawing.SystemColors.Control
        Me.fraPayslipdate.Controls.Add(Me.mecEndDate)
        Me.fraPayslipdate.Controls.Add(Me.mecStartDate)
        Me.fraPayslipdate.Controls.Add(Me.CheckBox1)
        Me.fraPayslipdate.Controls.Add(Me.Label1)
        Me.fraPayslipdate.Controls.Add(Me.Label2)
        Me.fraPayslipdate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPayslipdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPayslipdate.Location = New System.Drawing.Point(163, 164)
        Me.fraPayslipdate.Name = "fraPayslipdate"
        Me.fraPayslipdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayslipdate.Size = New System.Drawing.Size(127, 105)
        Me.fraPayslipdate.TabIndex = 36
        Me.fraPayslipdate.TabStop = False
        Me.fraPayslipdate.Text = "Payslip Date"
        '
        'mecEndDate
        '
        Me.mecEndDate.Location = New System.Drawing.Point(56, 53)
        Me.mecEndDate.Mask = "00/00/0000"
        Me.mecEndDate.Name = "mecEndDate"
        Me.mecEndDate.Size = New System.Drawing.Size(65, 20)
        Me.mecEndDate.TabIndex = 34
        Me.mecEndDate.ValidatingType = GetType(Date)
        '
        'mecStartDate
        '
        Me.mecStartDate.Location = New System.Drawing.Point(56, 23)
        Me.mecStartDate.Mask = "00/00/0000"
        Me.mecStartDate.Name = "mecStartDate"
        Me.mecStartDate.Size = New System.Drawing.Size(65, 20)
        Me.mecStartDate.TabIndex = 33
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(11, 84)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(105, 18)
        Me.CheckBox1.TabIndex = 32
        Me.CheckBox1.Text = "Exclude On Hold"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(33, 32)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Start"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(33, 22)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "End"
        '
        'cboSection
        '
        Me.cboSection.BackColor = System.Drawing.SystemColors.Window
        Me.cboSection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSection.Location = New System.Drawing.Point(16, 397)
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
        Me.txtDescription.Location = New System.Drawing.Point(128, 397)
        Me.txtDescription.MaxLength = 35
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription.Size = New System.Drawing.Size(177, 20)
        Me.txtDescription.TabIndex = 32
        '
        'fraPayPeriod
        '
        Me.fraPayPeriod.BackColor = System.Drawing.SystemColors.Control
        Me.fraPayPeriod.Controls.Add(Me.chkExcludeOnHold)
        Me.fraPayPeriod.Controls.Add(Me.cboFromPayPeriod)
        Me.fraPayPeriod.Controls.Add(Me.cboToPayPeriod)
        Me.fraPayPeriod.Controls.Add(Me.lblPayPeriod)
        Me.fraPayPeriod.Controls.Add(Me.lblTaxPeriodEnd)
        Me.fraPayPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPayPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPayPeriod.Location = New System.Drawing.Point(160, 56)
        Me.fraPayPeriod.Name = "fraPayPeriod"
        Me.fraPayPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayPeriod.Size = New System.Drawing.Size(127, 105)
        Me.fraPayPeriod.TabIndex = 27
        Me.fraPayPeriod.TabStop = False
        Me.fraPayPeriod.Text = "Pay Period"
        '
        'chkExcludeOnHold
        '
        Me.chkExcludeOnHold.AutoSize = True
        Me.chkExcludeOnHold.Location = New System.Drawing.Point(11, 84)
        Me.chkExcludeOnHold.Name = "chkExcludeOnHold"
        Me.chkExcludeOnHold.Size = New System.Drawing.Size(105, 18)
        Me.chkExcludeOnHold.TabIndex = 32
        Me.chkExcludeOnHold.Text = "Exclude On Hold"
        Me.chkExcludeOnHold.UseVisualStyleBackColor = True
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
        'txtCompaniesCount
        '
        Me.txtCompaniesCount.AcceptsReturn = True
        Me.txtCompaniesCount.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompaniesCount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompaniesCount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompaniesCount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompaniesCount.Location = New System.Drawing.Point(243, 320)
        Me.txtCompaniesCount.MaxLength = 0
        Me.txtCompaniesCount.Name = "txtCompaniesCount"
        Me.txtCompaniesCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompaniesCount.Size = New System.Drawing.Size(57, 20)
        Me.txtCompaniesCount.TabIndex = 13
        '
        'fraPayFrequency
        '
        Me.fraPayFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.fraPayFrequency.Controls.Add(Me.radAnnual)
        Me.fraPayFrequency.Controls.Add(Me.radHalfYearly)
        Me.fraPayFrequency.Controls.Add(Me.radQuarterly)
        Me.fraPayFrequency.Controls.Add(Me.optWeekly)
        Me.fraPayFrequency.Controls.Add(Me.opt2Weekly)
        Me.fraPayFrequency.Controls.Add(Me.opt4Weekly)
        Me.fraPayFrequency.Controls.Add(Me.optMonthly)
        Me.fraPayFrequency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPayFrequency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPayFrequency.Location = New System.Drawing.Point(40, 56)
        Me.fraPayFrequency.Name = "fraPayFrequency"
        Me.fraPayFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayFrequency.Size = New System.Drawing.Size(105, 213)
        Me.fraPayFrequency.TabIndex = 21
        Me.fraPayFrequency.TabStop = False
        Me.fraPayFrequency.Text = "Pay Frequency"
        '
        'radAnnual
        '
        Me.radAnnual.BackColor = System.Drawing.SystemColors.Control
        Me.radAnnual.Cursor = System.Windows.Forms.Cursors.Default
        Me.radAnnual.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAnnual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radAnnual.Location = New System.Drawing.Point(11, 177)
        Me.radAnnual.Name = "radAnnual"
        Me.radAnnual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radAnnual.Size = New System.Drawing.Size(87, 17)
        Me.radAnnual.TabIndex = 13
        Me.radAnnual.TabStop = True
        Me.radAnnual.Text = "Annual"
        Me.radAnnual.UseVisualStyleBackColor = False
        '
        'radHalfYearly
        '
        Me.radHalfYearly.BackColor = System.Drawing.SystemColors.Control
        Me.radHalfYearly.Cursor = System.Windows.Forms.Cursors.Default
        Me.radHalfYearly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radHalfYearly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radHalfYearly.Location = New System.Drawing.Point(11, 154)
        Me.radHalfYearly.Name = "radHalfYearly"
        Me.radHalfYearly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radHalfYearly.Size = New System.Drawing.Size(87, 17)
        Me.radHalfYearly.TabIndex = 12
        Me.radHalfYearly.TabStop = True
        Me.radHalfYearly.Text = "Half-Yearly"
        Me.radHalfYearly.UseVisualStyleBackColor = False
        '
        'radQuarterly
        '
        Me.radQuarterly.BackColor = System.Drawing.SystemColors.Control
        Me.radQuarterly.Cursor = System.Windows.Forms.Cursors.Default
        Me.radQuarterly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radQuarterly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radQuarterly.Location = New System.Drawing.Point(11, 131)
        Me.radQuarterly.Name = "radQuarterly"
        Me.radQuarterly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radQuarterly.Size = New System.Drawing.Size(87, 17)
        Me.radQuarterly.TabIndex = 11
        Me.radQuarterly.TabStop = True
        Me.radQuarterly.Text = "Quarterly"
        Me.radQuarterly.UseVisualStyleBackColor = False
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
        'fraAction
        '
        Me.fraAction.BackColor = System.Drawing.SystemColors.Control
        Me.fraAction.Controls.Add(Me.optPayAll)
        Me.fraAction.Controls.Add(Me.optCloseAll)
        Me.fraAction.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAction.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAction.Location = New System.Drawing.Point(43, 272)
        Me.fraAction.Name = "fraAction"
        Me.fraAction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAction.Size = New System.Drawing.Size(247, 41)
        Me.fraAction.TabIndex = 20
        Me.fraAction.TabStop = False
        Me.fraAction.Text = "Action"
        '
        'optPayAll
        '
        Me.optPayAll.BackColor = System.Drawing.SystemColors.Control
        Me.optPayAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPayAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPayAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayAll.Location = New System.Drawing.Point(8, 16)
        Me.optPayAll.Name = "optPayAll"
        Me.optPayAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPayAll.Size = New System.Drawing.Size(80, 17)
        Me.optPayAll.TabIndex = 11
        Me.optPayAll.TabStop = True
        Me.optPayAll.Text = "Pay All"
        Me.optPayAll.UseVisualStyleBackColor = False
        '
        'optCloseAll
        '
        Me.optCloseAll.BackColor = System.Drawing.SystemColors.Control
        Me.optCloseAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCloseAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCloseAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCloseAll.Location = New System.Drawing.Point(88, 16)
        Me.optCloseAll.Name = "optCloseAll"
        Me.optCloseAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCloseAll.Size = New System.Drawing.Size(80, 17)
        Me.optCloseAll.TabIndex = 12
        Me.optCloseAll.TabStop = True
        Me.optCloseAll.Text = "Close All"
        Me.optCloseAll.UseVisualStyleBackColor = False
        '
        'prgEmployeesProcessed
        '
        Me.prgEmployeesProcessed.Location = New System.Drawing.Point(6, 471)
        Me.prgEmployeesProcessed.Name = "prgEmployeesProcessed"
        Me.prgEmployeesProcessed.Size = New System.Drawing.Size(301, 27)
        Me.prgEmployeesProcessed.TabIndex = 17
        '
        'lblDesc
        '
        Me.lblDesc.BackColor = System.Drawing.SystemColors.Control
        Me.lblDesc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDesc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me.lblDesc, CType(11, Short))
        Me.lblDesc.Location = New System.Drawing.Point(128, 381)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDesc.Size = New System.Drawing.Size(76, 17)
        Me.lblDesc.TabIndex = 35
        Me.lblDesc.Text = "Description"
        '
        'lblSection
        '
        Me.lblSection.BackColor = System.Drawing.SystemColors.Control
        Me.lblSection.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me.lblSection, CType(12, Short))
        Me.lblSection.Location = New System.Drawing.Point(16, 381)
        Me.lblSection.Name = "lblSection"
        Me.lblSection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSection.Size = New System.Drawing.Size(76, 17)
        Me.lblSection.TabIndex = 34
        Me.lblSection.Text = "Section"
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Control
        Me.lblInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInfo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo.Location = New System.Drawing.Point(13, 343)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInfo.Size = New System.Drawing.Size(297, 33)
        Me.lblInfo.TabIndex = 24
        '
        'lblCompanyCount
        '
        Me.lblCompanyCount.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompanyCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompanyCount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyCount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompanyCount.Location = New System.Drawing.Point(16, 323)
        Me.lblCompanyCount.Name = "lblCompanyCount"
        Me.lblCompanyCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompanyCount.Size = New System.Drawing.Size(229, 18)
        Me.lblCompanyCount.TabIndex = 23
        Me.lblCompanyCount.Text = "Total number of companies matching criteria"
        '
        'lblTitle2
        '
        Me.lblTitle2.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitle2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle2.Location = New System.Drawing.Point(40, 24)
        Me.lblTitle2.Name = "lblTitle2"
        Me.lblTitle2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle2.Size = New System.Drawing.Size(257, 33)
        Me.lblTitle2.TabIndex = 22
        Me.lblTitle2.Text = "Select the action to be performed on all employees that can be processed for the required pay period."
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
        Me.lstCompany.Size = New System.Drawing.Size(225, 480)
        Me.lstCompany.TabIndex = 0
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
        Me.lblTitle.TabIndex = 18
        '
        'fraProcess
        '
        Me.fraProcess.Controls.Add(Me.optProcessAllWorkers)
        Me.fraProcess.Controls.Add(Me.optProcessCISOnly)
        Me.fraProcess.Controls.Add(Me.optProcessPAYEOnly)
        Me.fraProcess.Location = New System.Drawing.Point(243, 16)
        Me.fraProcess.Name = "fraProcess"
        Me.fraProcess.Size = New System.Drawing.Size(321, 55)
        Me.fraProcess.TabIndex = 39
        Me.fraProcess.TabStop = False
        Me.fraProcess.Text = "Process the payroll for"
        '
        'optProcessAllWorkers
        '
        Me.optProcessAllWorkers.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.optProcessAllWorkers.Location = New System.Drawing.Point(219, 24)
        Me.optProcessAllWorkers.Name = "optProcessAllWorkers"
        Me.optProcessAllWorkers.Size = New System.Drawing.Size(91, 18)
        Me.optProcessAllWorkers.TabIndex = 2
        Me.optProcessAllWorkers.TabStop = True
        Me.optProcessAllWorkers.Text = "All Workers"
        Me.optProcessAllWorkers.UseVisualStyleBackColor = True
        '
        'optProcessCISOnly
        '
        Me.optProcessCISOnly.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.optProcessCISOnly.AutoSize = True
        Me.optProcessCISOnly.Location = New System.Drawing.Point(119, 24)
        Me.optProcessCISOnly.Name = "optProcessCISOnly"
        Me.optProcessCISOnly.Size = New System.Drawing.Size(66, 18)
        Me.optProcessCISOnly.TabIndex = 1
        Me.optProcessCISOnly.TabStop = True
        Me.optProcessCISOnly.Text = "CIS Only"
        Me.optProcessCISOnly.UseVisualStyleBackColor = True
        '
        'optProcessPAYEOnly
        '
        Me.optProcessPAYEOnly.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.optProcessPAYEOnly.AutoSize = True
        Me.optProcessPAYEOnly.Location = New System.Drawing.Point(16, 24)
        Me.optProcessPAYEOnly.Name = "optProcessPAYEOnly"
        Me.optProcessPAYEOnly.Size = New System.Drawing.Size(76, 18)
        Me.optProcessPAYEOnly.TabIndex = 0
        Me.optProcessPAYEOnly.TabStop = True
        Me.optProcessPAYEOnly.Text = "PAYE Only"
        Me.optProcessPAYEOnly.UseVisualStyleBackColor = True
        '
        'frmPaySelection
        '
        Me.AcceptButton = Me.cmdContinue
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(570, 579)
        Me.Controls.Add(Me.fraProcess)
        Me.Controls.Add(Me.frmCompany)
        Me.Controls.Add(Me.fraPaySelection)
        Me.Controls.Add(Me.lstCompany)
        Me.Controls.Add(Me.lblTitle)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPaySelection"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pay Selection"
        Me.frmCompany.ResumeLayout(False)
        Me.fraPaySelection.ResumeLayout(False)
        Me.fraPaySelection.PerformLayout()
        Me.fraPayslipdate.ResumeLayout(False)
        Me.fraPayslipdate.PerformLayout()
        Me.fraPayPeriod.ResumeLayout(False)
        Me.fraPayPeriod.PerformLayout()
        Me.fraPayFrequency.ResumeLayout(False)
        Me.fraAction.ResumeLayout(False)
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraProcess.ResumeLayout(False)
        Me.fraProcess.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
    Friend WithEvents cmdDeselectAll As System.Windows.Forms.Button
    Friend WithEvents chkExcludeOnHold As System.Windows.Forms.CheckBox
    Public WithEvents fraPayslipdate As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents radAnnual As System.Windows.Forms.RadioButton
    Public WithEvents radHalfYearly As System.Windows.Forms.RadioButton
    Public WithEvents radQuarterly As System.Windows.Forms.RadioButton
    Friend WithEvents mecEndDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mecStartDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents fraProcess As System.Windows.Forms.GroupBox
    Friend WithEvents optProcessAllWorkers As System.Windows.Forms.RadioButton
    Friend WithEvents optProcessCISOnly As System.Windows.Forms.RadioButton
    Friend WithEvents optProcessPAYEOnly As System.Windows.Forms.RadioButton
End Class
