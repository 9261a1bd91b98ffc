<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayslipCountExport
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If

        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Public WithEvents fraCompany As System.Windows.Forms.GroupBox
    Public WithEvents fraSections As System.Windows.Forms.GroupBox
    Public WithEvents cboSection As System.Windows.Forms.ComboBox
    Public WithEvents txtDescription As System.Windows.Forms.TextBox
    Public WithEvents _lblFormLabel_11 As System.Windows.Forms.Label
    Public WithEvents lstCompany As System.Windows.Forms.ListBox
    Public WithEvents cmdSelectAll As System.Windows.Forms.Button
    Public WithEvents cmdInverseSelection As System.Windows.Forms.Button
    Public WithEvents cmdDeselectAll As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdCreateFile As System.Windows.Forms.Button
    Public WithEvents prgPay As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAnnual As System.Windows.Forms.CheckBox
    Friend WithEvents chkBiAnnual As System.Windows.Forms.CheckBox
    Friend WithEvents chkQuarterly As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonthly As System.Windows.Forms.CheckBox
    Friend WithEvents chk4Weekly As System.Windows.Forms.CheckBox
    Friend WithEvents chk2Weekly As System.Windows.Forms.CheckBox
    Friend WithEvents chkWeekly As System.Windows.Forms.CheckBox
    Public WithEvents cboStartWeekly As System.Windows.Forms.ComboBox
    Public WithEvents cboStartAnnual As System.Windows.Forms.ComboBox
    Public WithEvents cboStartBiAnnual As System.Windows.Forms.ComboBox
    Public WithEvents cboStartQuarterly As System.Windows.Forms.ComboBox
    Public WithEvents cboStartMonthly As System.Windows.Forms.ComboBox
    Public WithEvents cboStart4Weekly As System.Windows.Forms.ComboBox
    Public WithEvents cboStart2Weekly As System.Windows.Forms.ComboBox
    Public WithEvents cboEndBiAnnual As System.Windows.Forms.ComboBox
    Public WithEvents cboEndQuarterly As System.Windows.Forms.ComboBox
    Public WithEvents cboEndMonthly As System.Windows.Forms.ComboBox
    Public WithEvents cboEnd4Weekly As System.Windows.Forms.ComboBox
    Public WithEvents cboEnd2Weekly As System.Windows.Forms.ComboBox
    Public WithEvents cboEndWeekly As System.Windows.Forms.ComboBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraCompany = New System.Windows.Forms.GroupBox()
        Me.fraSections = New System.Windows.Forms.GroupBox()
        Me.cboSection = New System.Windows.Forms.ComboBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me._lblFormLabel_11 = New System.Windows.Forms.Label()
        Me.lstCompany = New System.Windows.Forms.ListBox()
        Me.cmdSelectAll = New System.Windows.Forms.Button()
        Me.cmdInverseSelection = New System.Windows.Forms.Button()
        Me.cmdDeselectAll = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdCreateFile = New System.Windows.Forms.Button()
        Me.prgPay = New System.Windows.Forms.ProgressBar()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboEndBiAnnual = New System.Windows.Forms.ComboBox()
        Me.cboEndQuarterly = New System.Windows.Forms.ComboBox()
        Me.cboEndMonthly = New System.Windows.Forms.ComboBox()
        Me.cboEnd4Weekly = New System.Windows.Forms.ComboBox()
        Me.cboEnd2Weekly = New System.Windows.Forms.ComboBox()
        Me.cboEndWeekly = New System.Windows.Forms.ComboBox()
        Me.cboStartAnnual = New System.Windows.Forms.ComboBox()
        Me.cboStartBiAnnual = New System.Windows.Forms.ComboBox()
        Me.cboStartQuarterly = New System.Windows.Forms.ComboBox()
        Me.cboStartMonthly = New System.Windows.Forms.ComboBox()
        Me.cboStart4Weekly = New System.Windows.Forms.ComboBox()
        Me.cboStart2Weekly = New System.Windows.Forms.ComboBox()
        Me.cboStartWeekly = New System.Windows.Forms.ComboBox()
        Me.chkAnnual = New System.Windows.Forms.CheckBox()
        Me.chkBiAnnual = New System.Windows.Forms.CheckBox()
        Me.chkQuarterly = New System.Windows.Forms.CheckBox()
        Me.chkMonthly = New System.Windows.Forms.CheckBox()
        Me.chk4Weekly = New System.Windows.Forms.CheckBox()
        Me.chk2Weekly = New System.Windows.Forms.CheckBox()
        Me.chkWeekly = New System.Windows.Forms.CheckBox()
        Me.fraCompany.SuspendLayout()
        Me.fraSections.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraCompany
        '
        Me.fraCompany.BackColor = System.Drawing.SystemColors.Control
        Me.fraCompany.Controls.Add(Me.fraSections)
        Me.fraCompany.Controls.Add(Me.lstCompany)
        Me.fraCompany.Controls.Add(Me.cmdSelectAll)
        Me.fraCompany.Controls.Add(Me.cmdInverseSelection)
        Me.fraCompany.Controls.Add(Me.cmdDeselectAll)
        Me.fraCompany.Controls.Add(Me.Label1)
        Me.fraCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCompany.Location = New System.Drawing.Point(13, 0)
        Me.fraCompany.Name = "fraCompany"
        Me.fraCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCompany.Size = New System.Drawing.Size(377, 470)
        Me.fraCompany.TabIndex = 27
        Me.fraCompany.TabStop = False
        '
        'fraSections
        '
        Me.fraSections.BackColor = System.Drawing.SystemColors.Control
        Me.fraSections.Controls.Add(Me.cboSection)
        Me.fraSections.Controls.Add(Me.txtDescription)
        Me.fraSections.Controls.Add(Me._lblFormLabel_11)
        Me.fraSections.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSections.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSections.Location = New System.Drawing.Point(6, 364)
        Me.fraSections.Name = "fraSections"
        Me.fraSections.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSections.Size = New System.Drawing.Size(357, 49)
        Me.fraSections.TabIndex = 25
        Me.fraSections.TabStop = False
        Me.fraSections.Text = "Section"
        '
        'cboSection
        '
        Me.cboSection.BackColor = System.Drawing.SystemColors.Window
        Me.cboSection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSection.Location = New System.Drawing.Point(8, 16)
        Me.cboSection.Name = "cboSection"
        Me.cboSection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSection.Size = New System.Drawing.Size(97, 22)
        Me.cboSection.TabIndex = 11
        '
        'txtDescription
        '
        Me.txtDescription.AcceptsReturn = True
        Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescription.Location = New System.Drawing.Point(136, 16)
        Me.txtDescription.MaxLength = 35
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription.Size = New System.Drawing.Size(177, 20)
        Me.txtDescription.TabIndex = 12
        '
        '_lblFormLabel_11
        '
        Me._lblFormLabel_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_11.Location = New System.Drawing.Point(128, 0)
        Me._lblFormLabel_11.Name = "_lblFormLabel_11"
        Me._lblFormLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_11.Size = New System.Drawing.Size(76, 17)
        Me._lblFormLabel_11.TabIndex = 26
        Me._lblFormLabel_11.Text = "  Description"
        '
        'lstCompany
        '
        Me.lstCompany.BackColor = System.Drawing.SystemColors.Window
        Me.lstCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCompany.ItemHeight = 14
        Me.lstCompany.Location = New System.Drawing.Point(16, 32)
        Me.lstCompany.Name = "lstCompany"
        Me.lstCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCompany.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCompany.Size = New System.Drawing.Size(329, 326)
        Me.lstCompany.TabIndex = 19
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelectAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectAll.Location = New System.Drawing.Point(57, 423)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelectAll.Size = New System.Drawing.Size(73, 41)
        Me.cmdSelectAll.TabIndex = 8
        Me.cmdSelectAll.Text = "&SelectAll"
        Me.cmdSelectAll.UseVisualStyleBackColor = False
        '
        'cmdInverseSelection
        '
        Me.cmdInverseSelection.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInverseSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInverseSelection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInverseSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInverseSelection.Location = New System.Drawing.Point(217, 423)
        Me.cmdInverseSelection.Name = "cmdInverseSelection"
        Me.cmdInverseSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInverseSelection.Size = New System.Drawing.Size(73, 41)
        Me.cmdInverseSelection.TabIndex = 7
        Me.cmdInverseSelection.Text = "&Inverse Selection"
        Me.cmdInverseSelection.UseVisualStyleBackColor = False
        '
        'cmdDeselectAll
        '
        Me.cmdDeselectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeselectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeselectAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeselectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeselectAll.Location = New System.Drawing.Point(137, 423)
        Me.cmdDeselectAll.Name = "cmdDeselectAll"
        Me.cmdDeselectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeselectAll.Size = New System.Drawing.Size(73, 41)
        Me.cmdDeselectAll.TabIndex = 6
        Me.cmdDeselectAll.Text = "&Deselect All"
        Me.cmdDeselectAll.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(89, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Company Name"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(759, 326)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(75, 32)
        Me.cmdCancel.TabIndex = 29
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdCreateFile
        '
        Me.cmdCreateFile.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCreateFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCreateFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCreateFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCreateFile.Location = New System.Drawing.Point(671, 326)
        Me.cmdCreateFile.Name = "cmdCreateFile"
        Me.cmdCreateFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCreateFile.Size = New System.Drawing.Size(82, 32)
        Me.cmdCreateFile.TabIndex = 28
        Me.cmdCreateFile.Text = "C&reate File"
        Me.cmdCreateFile.UseVisualStyleBackColor = False
        '
        'prgPay
        '
        Me.prgPay.Location = New System.Drawing.Point(416, 300)
        Me.prgPay.Name = "prgPay"
        Me.prgPay.Size = New System.Drawing.Size(426, 20)
        Me.prgPay.TabIndex = 31
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboEndBiAnnual)
        Me.GroupBox1.Controls.Add(Me.cboEndQuarterly)
        Me.GroupBox1.Controls.Add(Me.cboEndMonthly)
        Me.GroupBox1.Controls.Add(Me.cboEnd4Weekly)
        Me.GroupBox1.Controls.Add(Me.cboEnd2Weekly)
        Me.GroupBox1.Controls.Add(Me.cboEndWeekly)
        Me.GroupBox1.Controls.Add(Me.cboStartAnnual)
        Me.GroupBox1.Controls.Add(Me.cboStartBiAnnual)
        Me.GroupBox1.Controls.Add(Me.cboStartQuarterly)
        Me.GroupBox1.Controls.Add(Me.cboStartMonthly)
        Me.GroupBox1.Controls.Add(Me.cboStart4Weekly)
        Me.GroupBox1.Controls.Add(Me.cboStart2Weekly)
        Me.GroupBox1.Controls.Add(Me.cboStartWeekly)
        Me.GroupBox1.Controls.Add(Me.chkAnnual)
        Me.GroupBox1.Controls.Add(Me.chkBiAnnual)
        Me.GroupBox1.Controls.Add(Me.chkQuarterly)
        Me.GroupBox1.Controls.Add(Me.chkMonthly)
        Me.GroupBox1.Controls.Add(Me.chk4Weekly)
        Me.GroupBox1.Controls.Add(Me.chk2Weekly)
        Me.GroupBox1.Controls.Add(Me.chkWeekly)
        Me.GroupBox1.Location = New System.Drawing.Point(409, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(432, 211)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pay Frequency and Pay Period"
        '
        'cboEndBiAnnual
        '
        Me.cboEndBiAnnual.BackColor = System.Drawing.SystemColors.Window
        Me.cboEndBiAnnual.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEndBiAnnual.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEndBiAnnual.Enabled = False
        Me.cboEndBiAnnual.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEndBiAnnual.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEndBiAnnual.Location = New System.Drawing.Point(151, 136)
        Me.cboEndBiAnnual.Name = "cboEndBiAnnual"
        Me.cboEndBiAnnual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEndBiAnnual.Size = New System.Drawing.Size(42, 22)
        Me.cboEndBiAnnual.TabIndex = 19
        '
        'cboEndQuarterly
        '
        Me.cboEndQuarterly.BackColor = System.Drawing.SystemColors.Window
        Me.cboEndQuarterly.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEndQuarterly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEndQuarterly.Enabled = False
        Me.cboEndQuarterly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEndQuarterly.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEndQuarterly.Location = New System.Drawing.Point(151, 113)
        Me.cboEndQuarterly.Name = "cboEndQuarterly"
        Me.cboEndQuarterly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEndQuarterly.Size = New System.Drawing.Size(42, 22)
        Me.cboEndQuarterly.TabIndex = 18
        '
        'cboEndMonthly
        '
        Me.cboEndMonthly.BackColor = System.Drawing.SystemColors.Window
        Me.cboEndMonthly.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEndMonthly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEndMonthly.Enabled = False
        Me.cboEndMonthly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEndMonthly.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEndMonthly.Location = New System.Drawing.Point(151, 90)
        Me.cboEndMonthly.Name = "cboEndMonthly"
        Me.cboEndMonthly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEndMonthly.Size = New System.Drawing.Size(42, 22)
        Me.cboEndMonthly.TabIndex = 17
        '
        'cboEnd4Weekly
        '
        Me.cboEnd4Weekly.BackColor = System.Drawing.SystemColors.Window
        Me.cboEnd4Weekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEnd4Weekly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEnd4Weekly.Enabled = False
        Me.cboEnd4Weekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEnd4Weekly.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEnd4Weekly.Location = New System.Drawing.Point(151, 67)
        Me.cboEnd4Weekly.Name = "cboEnd4Weekly"
        Me.cboEnd4Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEnd4Weekly.Size = New System.Drawing.Size(42, 22)
        Me.cboEnd4Weekly.TabIndex = 16
        '
        'cboEnd2Weekly
        '
        Me.cboEnd2Weekly.BackColor = System.Drawing.SystemColors.Window
        Me.cboEnd2Weekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEnd2Weekly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEnd2Weekly.Enabled = False
        Me.cboEnd2Weekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEnd2Weekly.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEnd2Weekly.Location = New System.Drawing.Point(151, 44)
        Me.cboEnd2Weekly.Name = "cboEnd2Weekly"
        Me.cboEnd2Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEnd2Weekly.Size = New System.Drawing.Size(42, 22)
        Me.cboEnd2Weekly.TabIndex = 15
        '
        'cboEndWeekly
        '
        Me.cboEndWeekly.BackColor = System.Drawing.SystemColors.Window
        Me.cboEndWeekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEndWeekly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEndWeekly.Enabled = False
        Me.cboEndWeekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEndWeekly.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEndWeekly.Location = New System.Drawing.Point(151, 19)
        Me.cboEndWeekly.Name = "cboEndWeekly"
        Me.cboEndWeekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEndWeekly.Size = New System.Drawing.Size(42, 22)
        Me.cboEndWeekly.TabIndex = 14
        '
        'cboStartAnnual
        '
        Me.cboStartAnnual.BackColor = System.Drawing.SystemColors.Window
        Me.cboStartAnnual.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStartAnnual.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartAnnual.Enabled = False
        Me.cboStartAnnual.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStartAnnual.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStartAnnual.Location = New System.Drawing.Point(103, 159)
        Me.cboStartAnnual.Name = "cboStartAnnual"
        Me.cboStartAnnual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStartAnnual.Size = New System.Drawing.Size(42, 22)
        Me.cboStartAnnual.TabIndex = 13
        '
        'cboStartBiAnnual
        '
        Me.cboStartBiAnnual.BackColor = System.Drawing.SystemColors.Window
        Me.cboStartBiAnnual.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStartBiAnnual.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartBiAnnual.Enabled = False
        Me.cboStartBiAnnual.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStartBiAnnual.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStartBiAnnual.Location = New System.Drawing.Point(103, 136)
        Me.cboStartBiAnnual.Name = "cboStartBiAnnual"
        Me.cboStartBiAnnual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStartBiAnnual.Size = New System.Drawing.Size(42, 22)
        Me.cboStartBiAnnual.TabIndex = 12
        '
        'cboStartQuarterly
        '
        Me.cboStartQuarterly.BackColor = System.Drawing.SystemColors.Window
        Me.cboStartQuarterly.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStartQuarterly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartQuarterly.Enabled = False
        Me.cboStartQuarterly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStartQuarterly.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStartQuarterly.Location = New System.Drawing.Point(103, 113)
        Me.cboStartQuarterly.Name = "cboStartQuarterly"
        Me.cboStartQuarterly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStartQuarterly.Size = New System.Drawing.Size(42, 22)
        Me.cboStartQuarterly.TabIndex = 11
        '
        'cboStartMonthly
        '
        Me.cboStartMonthly.BackColor = System.Drawing.SystemColors.Window
        Me.cboStartMonthly.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStartMonthly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartMonthly.Enabled = False
        Me.cboStartMonthly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStartMonthly.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStartMonthly.Location = New System.Drawing.Point(103, 90)
        Me.cboStartMonthly.Name = "cboStartMonthly"
        Me.cboStartMonthly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStartMonthly.Size = New System.Drawing.Size(42, 22)
        Me.cboStartMonthly.TabIndex = 10
        '
        'cboStart4Weekly
        '
        Me.cboStart4Weekly.BackColor = System.Drawing.SystemColors.Window
        Me.cboStart4Weekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStart4Weekly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStart4Weekly.Enabled = False
        Me.cboStart4Weekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStart4Weekly.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStart4Weekly.Location = New System.Drawing.Point(103, 67)
        Me.cboStart4Weekly.Name = "cboStart4Weekly"
        Me.cboStart4Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStart4Weekly.Size = New System.Drawing.Size(42, 22)
        Me.cboStart4Weekly.TabIndex = 9
        '
        'cboStart2Weekly
        '
        Me.cboStart2Weekly.BackColor = System.Drawing.SystemColors.Window
        Me.cboStart2Weekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStart2Weekly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStart2Weekly.Enabled = False
        Me.cboStart2Weekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStart2Weekly.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStart2Weekly.Location = New System.Drawing.Point(103, 44)
        Me.cboStart2Weekly.Name = "cboStart2Weekly"
        Me.cboStart2Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStart2Weekly.Size = New System.Drawing.Size(42, 22)
        Me.cboStart2Weekly.TabIndex = 8
        '
        'cboStartWeekly
        '
        Me.cboStartWeekly.BackColor = System.Drawing.SystemColors.Window
        Me.cboStartWeekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStartWeekly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartWeekly.Enabled = False
        Me.cboStartWeekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStartWeekly.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStartWeekly.Location = New System.Drawing.Point(103, 19)
        Me.cboStartWeekly.Name = "cboStartWeekly"
        Me.cboStartWeekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStartWeekly.Size = New System.Drawing.Size(42, 22)
        Me.cboStartWeekly.TabIndex = 7
        '
        'chkAnnual
        '
        Me.chkAnnual.AutoSize = True
        Me.chkAnnual.Location = New System.Drawing.Point(15, 164)
        Me.chkAnnual.Name = "chkAnnual"
        Me.chkAnnual.Size = New System.Drawing.Size(59, 17)
        Me.chkAnnual.TabIndex = 6
        Me.chkAnnual.Text = "Annual"
        Me.chkAnnual.UseVisualStyleBackColor = True
        '
        'chkBiAnnual
        '
        Me.chkBiAnnual.AutoSize = True
        Me.chkBiAnnual.Location = New System.Drawing.Point(16, 141)
        Me.chkBiAnnual.Name = "chkBiAnnual"
        Me.chkBiAnnual.Size = New System.Drawing.Size(77, 17)
        Me.chkBiAnnual.TabIndex = 5
        Me.chkBiAnnual.Text = "Half Yearly"
        Me.chkBiAnnual.UseVisualStyleBackColor = True
        '
        'chkQuarterly
        '
        Me.chkQuarterly.AutoSize = True
        Me.chkQuarterly.Location = New System.Drawing.Point(15, 118)
        Me.chkQuarterly.Name = "chkQuarterly"
        Me.chkQuarterly.Size = New System.Drawing.Size(68, 17)
        Me.chkQuarterly.TabIndex = 4
        Me.chkQuarterly.Text = "Quarterly"
        Me.chkQuarterly.UseVisualStyleBackColor = True
        '
        'chkMonthly
        '
        Me.chkMonthly.AutoSize = True
        Me.chkMonthly.Location = New System.Drawing.Point(15, 95)
        Me.chkMonthly.Name = "chkMonthly"
        Me.chkMonthly.Size = New System.Drawing.Size(63, 17)
        Me.chkMonthly.TabIndex = 3
        Me.chkMonthly.Text = "Monthly"
        Me.chkMonthly.UseVisualStyleBackColor = True
        '
        'chk4Weekly
        '
        Me.chk4Weekly.AutoSize = True
        Me.chk4Weekly.Location = New System.Drawing.Point(15, 72)
        Me.chk4Weekly.Name = "chk4Weekly"
        Me.chk4Weekly.Size = New System.Drawing.Size(71, 17)
        Me.chk4Weekly.TabIndex = 2
        Me.chk4Weekly.Text = "4 Weekly"
        Me.chk4Weekly.UseVisualStyleBackColor = True
        '
        'chk2Weekly
        '
        Me.chk2Weekly.AutoSize = True
        Me.chk2Weekly.Location = New System.Drawing.Point(16, 49)
        Me.chk2Weekly.Name = "chk2Weekly"
        Me.chk2Weekly.Size = New System.Drawing.Size(71, 17)
        Me.chk2Weekly.TabIndex = 1
        Me.chk2Weekly.Text = "2 Weekly"
        Me.chk2Weekly.UseVisualStyleBackColor = True
        '
        'chkWeekly
        '
        Me.chkWeekly.AutoSize = True
        Me.chkWeekly.Location = New System.Drawing.Point(16, 26)
        Me.chkWeekly.Name = "chkWeekly"
        Me.chkWeekly.Size = New System.Drawing.Size(62, 17)
        Me.chkWeekly.TabIndex = 0
        Me.chkWeekly.Text = "Weekly"
        Me.chkWeekly.UseVisualStyleBackColor = True
        '
        'frmPayslipCountExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(891, 496)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdCreateFile)
        Me.Controls.Add(Me.prgPay)
        Me.Controls.Add(Me.fraCompany)
        Me.Name = "frmPayslipCountExport"
        Me.Text = "Payslip Count Export"
        Me.fraCompany.ResumeLayout(False)
        Me.fraSections.ResumeLayout(False)
        Me.fraSections.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
