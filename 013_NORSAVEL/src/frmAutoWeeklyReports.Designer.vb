<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutoWeeklyReports
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents cmdPrintSetup As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cboEnd As System.Windows.Forms.ComboBox
    Public WithEvents cboStart As System.Windows.Forms.ComboBox
    Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
    Public WithEvents fraTaxPeriods As System.Windows.Forms.GroupBox
    Public WithEvents chkAllPayFreq As System.Windows.Forms.CheckBox
    Public WithEvents chkLeavers As System.Windows.Forms.CheckBox
    Public WithEvents _optPayFrequency_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayFrequency_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayFrequency_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayFrequency_0 As System.Windows.Forms.RadioButton
    Public WithEvents fraPayFrequency As System.Windows.Forms.GroupBox
    Public WithEvents lstSelectedReports As System.Windows.Forms.ListBox
    Public WithEvents cmdAdd As System.Windows.Forms.Button
    Public WithEvents cmdRemove As System.Windows.Forms.Button
    Public WithEvents cmdSelectAll As System.Windows.Forms.Button
    Public WithEvents lstReports As System.Windows.Forms.ListBox
    Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
    Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents optPayFrequency As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraTaxPeriods = New System.Windows.Forms.GroupBox
        Me.cboEnd = New System.Windows.Forms.ComboBox
        Me.cboStart = New System.Windows.Forms.ComboBox
        Me._lblFormLabel_3 = New System.Windows.Forms.Label
        Me._lblFormLabel_2 = New System.Windows.Forms.Label
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdPrintSetup = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.chkAllPayFreq = New System.Windows.Forms.CheckBox
        Me.chkLeavers = New System.Windows.Forms.CheckBox
        Me.fraPayFrequency = New System.Windows.Forms.GroupBox
        Me._optPayFrequency_3 = New System.Windows.Forms.RadioButton
        Me._optPayFrequency_2 = New System.Windows.Forms.RadioButton
        Me._optPayFrequency_1 = New System.Windows.Forms.RadioButton
        Me._optPayFrequency_0 = New System.Windows.Forms.RadioButton
        Me.lstSelectedReports = New System.Windows.Forms.ListBox
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdRemove = New System.Windows.Forms.Button
        Me.cmdSelectAll = New System.Windows.Forms.Button
        Me.lstReports = New System.Windows.Forms.ListBox
        Me._lblFormLabel_1 = New System.Windows.Forms.Label
        Me._lblFormLabel_0 = New System.Windows.Forms.Label
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.optPayFrequency = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.fraTaxPeriods.SuspendLayout()
        Me.fraPayFrequency.SuspendLayout()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optPayFrequency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraTaxPeriods
        '
        Me.fraTaxPeriods.BackColor = System.Drawing.SystemColors.Control
        Me.fraTaxPeriods.Controls.Add(Me.cboEnd)
        Me.fraTaxPeriods.Controls.Add(Me.cboStart)
        Me.fraTaxPeriods.Controls.Add(Me._lblFormLabel_3)
        Me.fraTaxPeriods.Controls.Add(Me._lblFormLabel_2)
        Me.fraTaxPeriods.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTaxPeriods.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTaxPeriods.Location = New System.Drawing.Point(192, 264)
        Me.fraTaxPeriods.Name = "fraTaxPeriods"
        Me.fraTaxPeriods.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTaxPeriods.Size = New System.Drawing.Size(113, 105)
        Me.fraTaxPeriods.TabIndex = 14
        Me.fraTaxPeriods.TabStop = False
        Me.fraTaxPeriods.Text = "Tax Periods"
        Me.ToolTip1.SetToolTip(Me.fraTaxPeriods, "Range of tax periods to be included")
        '
        'cboEnd
        '
        Me.cboEnd.BackColor = System.Drawing.SystemColors.Window
        Me.cboEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEnd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEnd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEnd.Location = New System.Drawing.Point(56, 64)
        Me.cboEnd.Name = "cboEnd"
        Me.cboEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEnd.Size = New System.Drawing.Size(42, 22)
        Me.cboEnd.TabIndex = 16
        '
        'cboStart
        '
        Me.cboStart.BackColor = System.Drawing.SystemColors.Window
        Me.cboStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStart.Location = New System.Drawing.Point(56, 32)
        Me.cboStart.Name = "cboStart"
        Me.cboStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStart.Size = New System.Drawing.Size(42, 22)
        Me.cboStart.TabIndex = 15
        '
        '_lblFormLabel_3
        '
        Me._lblFormLabel_3.BackColor = System.Drawing.Color.Transparent
        Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
        Me._lblFormLabel_3.Location = New System.Drawing.Point(8, 67)
        Me._lblFormLabel_3.Name = "_lblFormLabel_3"
        Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_3.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_3.TabIndex = 18
        Me._lblFormLabel_3.Text = "End"
        Me._lblFormLabel_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_2
        '
        Me._lblFormLabel_2.BackColor = System.Drawing.Color.Transparent
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
        Me._lblFormLabel_2.Location = New System.Drawing.Point(8, 35)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(41, 17)
        Me._lblFormLabel_2.TabIndex = 17
        Me._lblFormLabel_2.Text = "Start"
        Me._lblFormLabel_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.Enabled = False
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(352, 384)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(89, 41)
        Me.cmdPrint.TabIndex = 21
        Me.cmdPrint.Text = "&Print"
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'cmdPrintSetup
        '
        Me.cmdPrintSetup.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrintSetup.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrintSetup.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintSetup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrintSetup.Location = New System.Drawing.Point(352, 328)
        Me.cmdPrintSetup.Name = "cmdPrintSetup"
        Me.cmdPrintSetup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrintSetup.Size = New System.Drawing.Size(89, 41)
        Me.cmdPrintSetup.TabIndex = 20
        Me.cmdPrintSetup.Text = "Print &Setup"
        Me.cmdPrintSetup.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(352, 272)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(89, 41)
        Me.cmdClose.TabIndex = 19
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'chkAllPayFreq
        '
        Me.chkAllPayFreq.BackColor = System.Drawing.SystemColors.Control
        Me.chkAllPayFreq.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAllPayFreq.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllPayFreq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAllPayFreq.Location = New System.Drawing.Point(24, 400)
        Me.chkAllPayFreq.Name = "chkAllPayFreq"
        Me.chkAllPayFreq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAllPayFreq.Size = New System.Drawing.Size(217, 17)
        Me.chkAllPayFreq.TabIndex = 13
        Me.chkAllPayFreq.Text = "Include ALL weekly pay frequencies?"
        Me.chkAllPayFreq.UseVisualStyleBackColor = False
        '
        'chkLeavers
        '
        Me.chkLeavers.BackColor = System.Drawing.SystemColors.Control
        Me.chkLeavers.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLeavers.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLeavers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLeavers.Location = New System.Drawing.Point(24, 376)
        Me.chkLeavers.Name = "chkLeavers"
        Me.chkLeavers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLeavers.Size = New System.Drawing.Size(113, 17)
        Me.chkLeavers.TabIndex = 12
        Me.chkLeavers.Text = "Include &Leavers?"
        Me.chkLeavers.UseVisualStyleBackColor = False
        '
        'fraPayFrequency
        '
        Me.fraPayFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.fraPayFrequency.Controls.Add(Me._optPayFrequency_3)
        Me.fraPayFrequency.Controls.Add(Me._optPayFrequency_2)
        Me.fraPayFrequency.Controls.Add(Me._optPayFrequency_1)
        Me.fraPayFrequency.Controls.Add(Me._optPayFrequency_0)
        Me.fraPayFrequency.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPayFrequency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPayFrequency.Location = New System.Drawing.Point(24, 264)
        Me.fraPayFrequency.Name = "fraPayFrequency"
        Me.fraPayFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayFrequency.Size = New System.Drawing.Size(121, 105)
        Me.fraPayFrequency.TabIndex = 7
        Me.fraPayFrequency.TabStop = False
        Me.fraPayFrequency.Text = "Pay Frequency"
        '
        '_optPayFrequency_3
        '
        Me._optPayFrequency_3.BackColor = System.Drawing.SystemColors.Control
        Me._optPayFrequency_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayFrequency_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayFrequency_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayFrequency.SetIndex(Me._optPayFrequency_3, CType(3, Short))
        Me._optPayFrequency_3.Location = New System.Drawing.Point(8, 79)
        Me._optPayFrequency_3.Name = "_optPayFrequency_3"
        Me._optPayFrequency_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayFrequency_3.Size = New System.Drawing.Size(105, 17)
        Me._optPayFrequency_3.TabIndex = 11
        Me._optPayFrequency_3.TabStop = True
        Me._optPayFrequency_3.Text = "4 Weekly"
        Me._optPayFrequency_3.UseVisualStyleBackColor = False
        '
        '_optPayFrequency_2
        '
        Me._optPayFrequency_2.BackColor = System.Drawing.SystemColors.Control
        Me._optPayFrequency_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayFrequency_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayFrequency_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayFrequency.SetIndex(Me._optPayFrequency_2, CType(2, Short))
        Me._optPayFrequency_2.Location = New System.Drawing.Point(8, 58)
        Me._optPayFrequency_2.Name = "_optPayFrequency_2"
        Me._optPayFrequency_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayFrequency_2.Size = New System.Drawing.Size(105, 17)
        Me._optPayFrequency_2.TabIndex = 10
        Me._optPayFrequency_2.TabStop = True
        Me._optPayFrequency_2.Text = "2 Weekly"
        Me._optPayFrequency_2.UseVisualStyleBackColor = False
        '
        '_optPayFrequency_1
        '
        Me._optPayFrequency_1.BackColor = System.Drawing.SystemColors.Control
        Me._optPayFrequency_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayFrequency_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayFrequency_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayFrequency.SetIndex(Me._optPayFrequency_1, CType(1, Short))
        Me._optPayFrequency_1.Location = New System.Drawing.Point(8, 37)
        Me._optPayFrequency_1.Name = "_optPayFrequency_1"
        Me._optPayFrequency_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayFrequency_1.Size = New System.Drawing.Size(105, 17)
        Me._optPayFrequency_1.TabIndex = 9
        Me._optPayFrequency_1.TabStop = True
        Me._optPayFrequency_1.Text = "Weekly"
        Me._optPayFrequency_1.UseVisualStyleBackColor = False
        '
        '_optPayFrequency_0
        '
        Me._optPayFrequency_0.BackColor = System.Drawing.SystemColors.Control
        Me._optPayFrequency_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayFrequency_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayFrequency_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayFrequency.SetIndex(Me._optPayFrequency_0, CType(0, Short))
        Me._optPayFrequency_0.Location = New System.Drawing.Point(8, 16)
        Me._optPayFrequency_0.Name = "_optPayFrequency_0"
        Me._optPayFrequency_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayFrequency_0.Size = New System.Drawing.Size(105, 17)
        Me._optPayFrequency_0.TabIndex = 8
        Me._optPayFrequency_0.TabStop = True
        Me._optPayFrequency_0.Text = "Daily"
        Me._optPayFrequency_0.UseVisualStyleBackColor = False
        '
        'lstSelectedReports
        '
        Me.lstSelectedReports.BackColor = System.Drawing.SystemColors.Window
        Me.lstSelectedReports.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstSelectedReports.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSelectedReports.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSelectedReports.ItemHeight = 14
        Me.lstSelectedReports.Location = New System.Drawing.Point(280, 24)
        Me.lstSelectedReports.Name = "lstSelectedReports"
        Me.lstSelectedReports.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstSelectedReports.Size = New System.Drawing.Size(169, 228)
        Me.lstSelectedReports.TabIndex = 5
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(192, 40)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.Size = New System.Drawing.Size(81, 25)
        Me.cmdAdd.TabIndex = 3
        Me.cmdAdd.Text = "&Add >>>"
        Me.cmdAdd.UseVisualStyleBackColor = False
        '
        'cmdRemove
        '
        Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemove.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove.Location = New System.Drawing.Point(192, 120)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemove.Size = New System.Drawing.Size(81, 25)
        Me.cmdRemove.TabIndex = 2
        Me.cmdRemove.Text = "<<< &Remove"
        Me.cmdRemove.UseVisualStyleBackColor = False
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelectAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectAll.Location = New System.Drawing.Point(192, 80)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelectAll.Size = New System.Drawing.Size(81, 25)
        Me.cmdSelectAll.TabIndex = 1
        Me.cmdSelectAll.Text = "Select A&ll"
        Me.cmdSelectAll.UseVisualStyleBackColor = False
        '
        'lstReports
        '
        Me.lstReports.BackColor = System.Drawing.SystemColors.Window
        Me.lstReports.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstReports.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstReports.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstReports.ItemHeight = 14
        Me.lstReports.Location = New System.Drawing.Point(16, 24)
        Me.lstReports.Name = "lstReports"
        Me.lstReports.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstReports.Size = New System.Drawing.Size(169, 228)
        Me.lstReports.TabIndex = 0
        '
        '_lblFormLabel_1
        '
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
        Me._lblFormLabel_1.Location = New System.Drawing.Point(288, 8)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(145, 17)
        Me._lblFormLabel_1.TabIndex = 6
        Me._lblFormLabel_1.Text = "Selected Reports"
        '
        '_lblFormLabel_0
        '
        Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
        Me._lblFormLabel_0.Location = New System.Drawing.Point(16, 8)
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.Size = New System.Drawing.Size(169, 17)
        Me._lblFormLabel_0.TabIndex = 4
        Me._lblFormLabel_0.Text = "List of Reports available"
        '
        'frmAutoWeeklyReports
        '
        Me.AcceptButton = Me.cmdPrint
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(466, 431)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdPrintSetup)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.fraTaxPeriods)
        Me.Controls.Add(Me.chkAllPayFreq)
        Me.Controls.Add(Me.chkLeavers)
        Me.Controls.Add(Me.fraPayFrequency)
        Me.Controls.Add(Me.lstSelectedReports)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.cmdSelectAll)
        Me.Controls.Add(Me.lstReports)
        Me.Controls.Add(Me._lblFormLabel_1)
        Me.Controls.Add(Me._lblFormLabel_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAutoWeeklyReports"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Weekly Automated Reports"
        Me.fraTaxPeriods.ResumeLayout(False)
        Me.fraPayFrequency.ResumeLayout(False)
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optPayFrequency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
