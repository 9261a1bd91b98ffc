<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmTaxCodeUpdate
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
	Public WithEvents lstSelected As System.Windows.Forms.ListBox
	Public WithEvents cmdRemove As System.Windows.Forms.Button
	Public WithEvents cmdAdd As System.Windows.Forms.Button
	Public WithEvents lstCompany As System.Windows.Forms.ListBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdUpdate As System.Windows.Forms.Button
	Public WithEvents prgUplift As System.Windows.Forms.ProgressBar
	Public WithEvents _lblFormLabel_6 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_4 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_5 As System.Windows.Forms.Label
	Public WithEvents _lblIncrease_2 As System.Windows.Forms.Label
	Public WithEvents _lblTaxCode_2 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
	Public WithEvents _lblTaxCode_1 As System.Windows.Forms.Label
	Public WithEvents _lblIncrease_1 As System.Windows.Forms.Label
	Public WithEvents _lblTaxCode_4 As System.Windows.Forms.Label
	Public WithEvents _lblIncrease_4 As System.Windows.Forms.Label
	Public WithEvents _lblTaxCode_3 As System.Windows.Forms.Label
	Public WithEvents _lblIncrease_3 As System.Windows.Forms.Label
	Public WithEvents _lblTaxCode_5 As System.Windows.Forms.Label
	Public WithEvents _lblIncrease_5 As System.Windows.Forms.Label
	Public WithEvents _lblIncrease_0 As System.Windows.Forms.Label
	Public WithEvents _lblTaxCode_0 As System.Windows.Forms.Label
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblIncrease As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblTaxCode As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer. 
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSelectAll = New System.Windows.Forms.Button()
        Me.lstSelected = New System.Windows.Forms.ListBox()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.lstCompany = New System.Windows.Forms.ListBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.prgUplift = New System.Windows.Forms.ProgressBar()
        Me._lblFormLabel_6 = New System.Windows.Forms.Label()
        Me._lblFormLabel_4 = New System.Windows.Forms.Label()
        Me._lblFormLabel_5 = New System.Windows.Forms.Label()
        Me._lblIncrease_2 = New System.Windows.Forms.Label()
        Me._lblTaxCode_2 = New System.Windows.Forms.Label()
        Me._lblFormLabel_0 = New System.Windows.Forms.Label()
        Me._lblFormLabel_2 = New System.Windows.Forms.Label()
        Me._lblFormLabel_3 = New System.Windows.Forms.Label()
        Me._lblFormLabel_1 = New System.Windows.Forms.Label()
        Me._lblTaxCode_1 = New System.Windows.Forms.Label()
        Me._lblIncrease_1 = New System.Windows.Forms.Label()
        Me._lblTaxCode_4 = New System.Windows.Forms.Label()
        Me._lblIncrease_4 = New System.Windows.Forms.Label()
        Me._lblTaxCode_3 = New System.Windows.Forms.Label()
        Me._lblIncrease_3 = New System.Windows.Forms.Label()
        Me._lblTaxCode_5 = New System.Windows.Forms.Label()
        Me._lblIncrease_5 = New System.Windows.Forms.Label()
        Me._lblIncrease_0 = New System.Windows.Forms.Label()
        Me._lblTaxCode_0 = New System.Windows.Forms.Label()
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblIncrease = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblTaxCode = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblIncrease, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTaxCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelectAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectAll.Location = New System.Drawing.Point(208, 316)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelectAll.Size = New System.Drawing.Size(81, 33)
        Me.cmdSelectAll.TabIndex = 25
        Me.cmdSelectAll.Text = "Select A&ll"
        Me.cmdSelectAll.UseVisualStyleBackColor = False
        '
        'lstSelected
        '
        Me.lstSelected.BackColor = System.Drawing.SystemColors.Window
        Me.lstSelected.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstSelected.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSelected.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSelected.ItemHeight = 14
        Me.lstSelected.Location = New System.Drawing.Point(296, 248)
        Me.lstSelected.Name = "lstSelected"
        Me.lstSelected.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstSelected.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstSelected.Size = New System.Drawing.Size(193, 172)
        Me.lstSelected.TabIndex = 22
        '
        'cmdRemove
        '
        Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemove.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove.Location = New System.Drawing.Point(208, 360)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemove.Size = New System.Drawing.Size(81, 33)
        Me.cmdRemove.TabIndex = 21
        Me.cmdRemove.Text = "<< &Remove"
        Me.cmdRemove.UseVisualStyleBackColor = False
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(208, 272)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.Size = New System.Drawing.Size(81, 33)
        Me.cmdAdd.TabIndex = 20
        Me.cmdAdd.Text = "&Add   >>"
        Me.cmdAdd.UseVisualStyleBackColor = False
        '
        'lstCompany
        '
        Me.lstCompany.BackColor = System.Drawing.SystemColors.Window
        Me.lstCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCompany.ItemHeight = 14
        Me.lstCompany.Location = New System.Drawing.Point(8, 248)
        Me.lstCompany.Name = "lstCompany"
        Me.lstCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCompany.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCompany.Size = New System.Drawing.Size(193, 172)
        Me.lstCompany.TabIndex = 19
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(328, 432)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(73, 33)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdUpdate
        '
        Me.cmdUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUpdate.Enabled = False
        Me.cmdUpdate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUpdate.Location = New System.Drawing.Point(416, 432)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUpdate.Size = New System.Drawing.Size(73, 33)
        Me.cmdUpdate.TabIndex = 0
        Me.cmdUpdate.Text = "&Update"
        Me.cmdUpdate.UseVisualStyleBackColor = False
        '
        'prgUplift
        '
        Me.prgUplift.Location = New System.Drawing.Point(2, 470)
        Me.prgUplift.Name = "prgUplift"
        Me.prgUplift.Size = New System.Drawing.Size(497, 20)
        Me.prgUplift.TabIndex = 26
        '
        '_lblFormLabel_6
        '
        Me._lblFormLabel_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_6, CType(6, Short))
        Me._lblFormLabel_6.Location = New System.Drawing.Point(296, 224)
        Me._lblFormLabel_6.Name = "_lblFormLabel_6"
        Me._lblFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_6.Size = New System.Drawing.Size(185, 17)
        Me._lblFormLabel_6.TabIndex = 24
        Me._lblFormLabel_6.Text = "Selected Companies"
        '
        '_lblFormLabel_4
        '
        Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_4, CType(4, Short))
        Me._lblFormLabel_4.Location = New System.Drawing.Point(16, 224)
        Me._lblFormLabel_4.Name = "_lblFormLabel_4"
        Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_4.Size = New System.Drawing.Size(193, 17)
        Me._lblFormLabel_4.TabIndex = 23
        Me._lblFormLabel_4.Text = "Company List"
        '
        '_lblFormLabel_5
        '
        Me._lblFormLabel_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_5.ForeColor = System.Drawing.Color.Red
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_5, CType(5, Short))
        Me._lblFormLabel_5.Location = New System.Drawing.Point(8, 88)
        Me._lblFormLabel_5.Name = "_lblFormLabel_5"
        Me._lblFormLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_5.Size = New System.Drawing.Size(481, 33)
        Me._lblFormLabel_5.TabIndex = 18
        Me._lblFormLabel_5.Text = "It is therefore important that any pre 18 June processing has been completed for " & _
            "the selected companies and pay frequencies before running this update."
        '
        '_lblIncrease_2
        '
        Me._lblIncrease_2.BackColor = System.Drawing.SystemColors.Info
        Me._lblIncrease_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblIncrease_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIncrease_2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIncrease_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIncrease.SetIndex(Me._lblIncrease_2, CType(2, Short))
        Me._lblIncrease_2.Location = New System.Drawing.Point(328, 166)
        Me._lblIncrease_2.Name = "_lblIncrease_2"
        Me._lblIncrease_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIncrease_2.Size = New System.Drawing.Size(81, 17)
        Me._lblIncrease_2.TabIndex = 17
        Me._lblIncrease_2.Text = "Increase by 18"
        Me._lblIncrease_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblIncrease_2.Visible = False
        '
        '_lblTaxCode_2
        '
        Me._lblTaxCode_2.BackColor = System.Drawing.SystemColors.Info
        Me._lblTaxCode_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTaxCode_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTaxCode_2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTaxCode_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxCode.SetIndex(Me._lblTaxCode_2, CType(2, Short))
        Me._lblTaxCode_2.Location = New System.Drawing.Point(295, 166)
        Me._lblTaxCode_2.Name = "_lblTaxCode_2"
        Me._lblTaxCode_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTaxCode_2.Size = New System.Drawing.Size(17, 17)
        Me._lblTaxCode_2.TabIndex = 16
        Me._lblTaxCode_2.Text = "A"
        Me._lblTaxCode_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblTaxCode_2.Visible = False
        '
        '_lblFormLabel_0
        '
        Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
        Me._lblFormLabel_0.Location = New System.Drawing.Point(8, 8)
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.Size = New System.Drawing.Size(481, 33)
        Me._lblFormLabel_0.TabIndex = 15
        Me._lblFormLabel_0.Text = "Welcome to the TORTETEC2002 tax code update program in respect of the  automatic tax" & _
            " code uplifts to be implemented from 18 June 2002. "
        '
        '_lblFormLabel_2
        '
        Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_2.ForeColor = System.Drawing.Color.Red
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
        Me._lblFormLabel_2.Location = New System.Drawing.Point(8, 120)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(481, 25)
        Me._lblFormLabel_2.TabIndex = 14
        Me._lblFormLabel_2.Text = "It is recommended that you back up all your data files before proceeding. "
        '
        '_lblFormLabel_3
        '
        Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
        Me._lblFormLabel_3.Location = New System.Drawing.Point(8, 144)
        Me._lblFormLabel_3.Name = "_lblFormLabel_3"
        Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_3.Size = New System.Drawing.Size(281, 17)
        Me._lblFormLabel_3.TabIndex = 13
        Me._lblFormLabel_3.Text = "The following changes will be made ..."
        '
        '_lblFormLabel_1
        '
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
        Me._lblFormLabel_1.Location = New System.Drawing.Point(8, 48)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(481, 35)
        Me._lblFormLabel_1.TabIndex = 12
        Me._lblFormLabel_1.Text = "The program will adjust ALL applicable tax codes for ALL active employees for the" & _
            " selected companies and pay frequencies. "
        '
        '_lblTaxCode_1
        '
        Me._lblTaxCode_1.BackColor = System.Drawing.SystemColors.Info
        Me._lblTaxCode_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTaxCode_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTaxCode_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTaxCode_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxCode.SetIndex(Me._lblTaxCode_1, CType(1, Short))
        Me._lblTaxCode_1.Location = New System.Drawing.Point(152, 166)
        Me._lblTaxCode_1.Name = "_lblTaxCode_1"
        Me._lblTaxCode_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTaxCode_1.Size = New System.Drawing.Size(17, 17)
        Me._lblTaxCode_1.TabIndex = 11
        Me._lblTaxCode_1.Text = "H"
        Me._lblTaxCode_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblIncrease_1
        '
        Me._lblIncrease_1.BackColor = System.Drawing.SystemColors.Info
        Me._lblIncrease_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblIncrease_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIncrease_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIncrease_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIncrease.SetIndex(Me._lblIncrease_1, CType(1, Short))
        Me._lblIncrease_1.Location = New System.Drawing.Point(184, 166)
        Me._lblIncrease_1.Name = "_lblIncrease_1"
        Me._lblIncrease_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIncrease_1.Size = New System.Drawing.Size(81, 17)
        Me._lblIncrease_1.TabIndex = 10
        Me._lblIncrease_1.Text = "Increase by 4"
        Me._lblIncrease_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblTaxCode_4
        '
        Me._lblTaxCode_4.BackColor = System.Drawing.SystemColors.Info
        Me._lblTaxCode_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTaxCode_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTaxCode_4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTaxCode_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxCode.SetIndex(Me._lblTaxCode_4, CType(4, Short))
        Me._lblTaxCode_4.Location = New System.Drawing.Point(152, 196)
        Me._lblTaxCode_4.Name = "_lblTaxCode_4"
        Me._lblTaxCode_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTaxCode_4.Size = New System.Drawing.Size(17, 17)
        Me._lblTaxCode_4.TabIndex = 9
        Me._lblTaxCode_4.Text = "P"
        Me._lblTaxCode_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblTaxCode_4.Visible = False
        '
        '_lblIncrease_4
        '
        Me._lblIncrease_4.BackColor = System.Drawing.SystemColors.Info
        Me._lblIncrease_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblIncrease_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIncrease_4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIncrease_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIncrease.SetIndex(Me._lblIncrease_4, CType(4, Short))
        Me._lblIncrease_4.Location = New System.Drawing.Point(184, 196)
        Me._lblIncrease_4.Name = "_lblIncrease_4"
        Me._lblIncrease_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIncrease_4.Size = New System.Drawing.Size(81, 17)
        Me._lblIncrease_4.TabIndex = 8
        Me._lblIncrease_4.Text = "Increase by 7"
        Me._lblIncrease_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblIncrease_4.Visible = False
        '
        '_lblTaxCode_3
        '
        Me._lblTaxCode_3.BackColor = System.Drawing.SystemColors.Info
        Me._lblTaxCode_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTaxCode_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTaxCode_3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTaxCode_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxCode.SetIndex(Me._lblTaxCode_3, CType(3, Short))
        Me._lblTaxCode_3.Location = New System.Drawing.Point(9, 196)
        Me._lblTaxCode_3.Name = "_lblTaxCode_3"
        Me._lblTaxCode_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTaxCode_3.Size = New System.Drawing.Size(17, 17)
        Me._lblTaxCode_3.TabIndex = 7
        Me._lblTaxCode_3.Text = "V"
        Me._lblTaxCode_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblTaxCode_3.Visible = False
        '
        '_lblIncrease_3
        '
        Me._lblIncrease_3.BackColor = System.Drawing.SystemColors.Info
        Me._lblIncrease_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblIncrease_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIncrease_3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIncrease_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIncrease.SetIndex(Me._lblIncrease_3, CType(3, Short))
        Me._lblIncrease_3.Location = New System.Drawing.Point(40, 196)
        Me._lblIncrease_3.Name = "_lblIncrease_3"
        Me._lblIncrease_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIncrease_3.Size = New System.Drawing.Size(81, 17)
        Me._lblIncrease_3.TabIndex = 6
        Me._lblIncrease_3.Text = "Increase by 10"
        Me._lblIncrease_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblIncrease_3.Visible = False
        '
        '_lblTaxCode_5
        '
        Me._lblTaxCode_5.BackColor = System.Drawing.SystemColors.Info
        Me._lblTaxCode_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTaxCode_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTaxCode_5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTaxCode_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxCode.SetIndex(Me._lblTaxCode_5, CType(5, Short))
        Me._lblTaxCode_5.Location = New System.Drawing.Point(295, 196)
        Me._lblTaxCode_5.Name = "_lblTaxCode_5"
        Me._lblTaxCode_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTaxCode_5.Size = New System.Drawing.Size(17, 17)
        Me._lblTaxCode_5.TabIndex = 5
        Me._lblTaxCode_5.Text = "Y"
        Me._lblTaxCode_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblTaxCode_5.Visible = False
        '
        '_lblIncrease_5
        '
        Me._lblIncrease_5.BackColor = System.Drawing.SystemColors.Info
        Me._lblIncrease_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblIncrease_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIncrease_5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIncrease_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIncrease.SetIndex(Me._lblIncrease_5, CType(5, Short))
        Me._lblIncrease_5.Location = New System.Drawing.Point(328, 196)
        Me._lblIncrease_5.Name = "_lblIncrease_5"
        Me._lblIncrease_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIncrease_5.Size = New System.Drawing.Size(81, 17)
        Me._lblIncrease_5.TabIndex = 4
        Me._lblIncrease_5.Text = "Increase by 7"
        Me._lblIncrease_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblIncrease_5.Visible = False
        '
        '_lblIncrease_0
        '
        Me._lblIncrease_0.BackColor = System.Drawing.SystemColors.Info
        Me._lblIncrease_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblIncrease_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIncrease_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIncrease_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIncrease.SetIndex(Me._lblIncrease_0, CType(0, Short))
        Me._lblIncrease_0.Location = New System.Drawing.Point(40, 166)
        Me._lblIncrease_0.Name = "_lblIncrease_0"
        Me._lblIncrease_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIncrease_0.Size = New System.Drawing.Size(81, 17)
        Me._lblIncrease_0.TabIndex = 3
        Me._lblIncrease_0.Text = "Increase by 2"
        Me._lblIncrease_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblTaxCode_0
        '
        Me._lblTaxCode_0.BackColor = System.Drawing.SystemColors.Info
        Me._lblTaxCode_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTaxCode_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTaxCode_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTaxCode_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxCode.SetIndex(Me._lblTaxCode_0, CType(0, Short))
        Me._lblTaxCode_0.Location = New System.Drawing.Point(9, 166)
        Me._lblTaxCode_0.Name = "_lblTaxCode_0"
        Me._lblTaxCode_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTaxCode_0.Size = New System.Drawing.Size(17, 17)
        Me._lblTaxCode_0.TabIndex = 2
        Me._lblTaxCode_0.Text = "A"
        Me._lblTaxCode_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmTaxCodeUpdate
        '
        Me.AcceptButton = Me.cmdUpdate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(500, 490)
        Me.Controls.Add(Me.cmdSelectAll)
        Me.Controls.Add(Me.lstSelected)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.lstCompany)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdUpdate)
        Me.Controls.Add(Me.prgUplift)
        Me.Controls.Add(Me._lblFormLabel_6)
        Me.Controls.Add(Me._lblFormLabel_4)
        Me.Controls.Add(Me._lblFormLabel_5)
        Me.Controls.Add(Me._lblIncrease_2)
        Me.Controls.Add(Me._lblTaxCode_2)
        Me.Controls.Add(Me._lblFormLabel_0)
        Me.Controls.Add(Me._lblFormLabel_2)
        Me.Controls.Add(Me._lblFormLabel_3)
        Me.Controls.Add(Me._lblFormLabel_1)
        Me.Controls.Add(Me._lblTaxCode_1)
        Me.Controls.Add(Me._lblIncrease_1)
        Me.Controls.Add(Me._lblTaxCode_4)
        Me.Controls.Add(Me._lblIncrease_4)
        Me.Controls.Add(Me._lblTaxCode_3)
        Me.Controls.Add(Me._lblIncrease_3)
        Me.Controls.Add(Me._lblTaxCode_5)
        Me.Controls.Add(Me._lblIncrease_5)
        Me.Controls.Add(Me._lblIncrease_0)
        Me.Controls.Add(Me._lblTaxCode_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTaxCodeUpdate"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "<year> Tax Code Uplift"
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblIncrease, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTaxCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
