<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmP38A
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
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents cmdAddNew As System.Windows.Forms.Button
	Public WithEvents cboP38ASection As System.Windows.Forms.ComboBox
	Public WithEvents txtTotalPay As System.Windows.Forms.TextBox
	Public WithEvents txtWorkType As System.Windows.Forms.TextBox
	Public WithEvents txtNINumber As System.Windows.Forms.TextBox
	Public WithEvents txtCountry As System.Windows.Forms.TextBox
	Public WithEvents txtEmployeePostCode As System.Windows.Forms.TextBox
	Public WithEvents _txtEmployeeAddress_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtEmployeeAddress_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtEmployeeAddress_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtEmployeeAddress_0 As System.Windows.Forms.TextBox
	Public WithEvents txtForenames As System.Windows.Forms.TextBox
	Public WithEvents txtSurname As System.Windows.Forms.TextBox
	Public WithEvents mecStartDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents mecEndDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents _lblFormLabel_10 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_7 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_6 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_5 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_22 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_9 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_8 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_4 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdUndo As System.Windows.Forms.Button
	Public WithEvents lstP38A As System.Windows.Forms.ListBox
	Public WithEvents fraCompany As System.Windows.Forms.GroupBox
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents txtEmployeeAddress As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdSave = New System.Windows.Forms.Button
		Me.cmdPrint = New System.Windows.Forms.Button
		Me.cmdDelete = New System.Windows.Forms.Button
		Me.cmdAddNew = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.cboP38ASection = New System.Windows.Forms.ComboBox
		Me.txtTotalPay = New System.Windows.Forms.TextBox
		Me.txtWorkType = New System.Windows.Forms.TextBox
		Me.txtNINumber = New System.Windows.Forms.TextBox
		Me.txtCountry = New System.Windows.Forms.TextBox
		Me.txtEmployeePostCode = New System.Windows.Forms.TextBox
		Me._txtEmployeeAddress_3 = New System.Windows.Forms.TextBox
		Me._txtEmployeeAddress_2 = New System.Windows.Forms.TextBox
		Me._txtEmployeeAddress_1 = New System.Windows.Forms.TextBox
		Me._txtEmployeeAddress_0 = New System.Windows.Forms.TextBox
		Me.txtForenames = New System.Windows.Forms.TextBox
		Me.txtSurname = New System.Windows.Forms.TextBox
		Me.mecStartDate = New System.Windows.Forms.MaskedTextBox
		Me.mecEndDate = New System.Windows.Forms.MaskedTextBox
		Me._lblFormLabel_10 = New System.Windows.Forms.Label
		Me._lblFormLabel_7 = New System.Windows.Forms.Label
		Me._lblFormLabel_6 = New System.Windows.Forms.Label
		Me._lblFormLabel_5 = New System.Windows.Forms.Label
		Me._lblFormLabel_1 = New System.Windows.Forms.Label
		Me._lblFormLabel_0 = New System.Windows.Forms.Label
		Me._lblFormLabel_22 = New System.Windows.Forms.Label
		Me._lblFormLabel_9 = New System.Windows.Forms.Label
		Me._lblFormLabel_8 = New System.Windows.Forms.Label
		Me._lblFormLabel_4 = New System.Windows.Forms.Label
		Me._lblFormLabel_3 = New System.Windows.Forms.Label
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdUndo = New System.Windows.Forms.Button
		Me.fraCompany = New System.Windows.Forms.GroupBox
		Me.lstP38A = New System.Windows.Forms.ListBox
		Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.txtEmployeeAddress = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.Frame1.SuspendLayout()
		Me.fraCompany.SuspendLayout()
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtEmployeeAddress, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdSave
		'
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Enabled = False
		Me.cmdSave.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(408, 384)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(65, 33)
		Me.cmdSave.TabIndex = 2
		Me.cmdSave.Text = "&Save"
		Me.ToolTip1.SetToolTip(Me.cmdSave, "Save all changes")
		Me.cmdSave.UseVisualStyleBackColor = False
		'
		'cmdPrint
		'
		Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPrint.Location = New System.Drawing.Point(120, 384)
		Me.cmdPrint.Name = "cmdPrint"
		Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPrint.Size = New System.Drawing.Size(65, 33)
		Me.cmdPrint.TabIndex = 33
		Me.cmdPrint.Text = "&Print"
		Me.cmdPrint.UseVisualStyleBackColor = False
		'
		'cmdDelete
		'
		Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDelete.Location = New System.Drawing.Point(264, 384)
		Me.cmdDelete.Name = "cmdDelete"
		Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDelete.Size = New System.Drawing.Size(65, 33)
		Me.cmdDelete.TabIndex = 32
		Me.cmdDelete.Text = "&Delete"
		Me.cmdDelete.UseVisualStyleBackColor = False
		'
		'cmdAddNew
		'
		Me.cmdAddNew.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAddNew.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAddNew.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAddNew.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAddNew.Location = New System.Drawing.Point(192, 384)
		Me.cmdAddNew.Name = "cmdAddNew"
		Me.cmdAddNew.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAddNew.Size = New System.Drawing.Size(65, 33)
		Me.cmdAddNew.TabIndex = 30
		Me.cmdAddNew.Text = "&AddNew"
		Me.cmdAddNew.UseVisualStyleBackColor = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.cboP38ASection)
		Me.Frame1.Controls.Add(Me.txtTotalPay)
		Me.Frame1.Controls.Add(Me.txtWorkType)
		Me.Frame1.Controls.Add(Me.txtNINumber)
		Me.Frame1.Controls.Add(Me.txtCountry)
		Me.Frame1.Controls.Add(Me.txtEmployeePostCode)
		Me.Frame1.Controls.Add(Me._txtEmployeeAddress_3)
		Me.Frame1.Controls.Add(Me._txtEmployeeAddress_2)
		Me.Frame1.Controls.Add(Me._txtEmployeeAddress_1)
		Me.Frame1.Controls.Add(Me._txtEmployeeAddress_0)
		Me.Frame1.Controls.Add(Me.txtForenames)
		Me.Frame1.Controls.Add(Me.txtSurname)
		Me.Frame1.Controls.Add(Me.mecStartDate)
		Me.Frame1.Controls.Add(Me.mecEndDate)
		Me.Frame1.Controls.Add(Me._lblFormLabel_10)
		Me.Frame1.Controls.Add(Me._lblFormLabel_7)
		Me.Frame1.Controls.Add(Me._lblFormLabel_6)
		Me.Frame1.Controls.Add(Me._lblFormLabel_5)
		Me.Frame1.Controls.Add(Me._lblFormLabel_1)
		Me.Frame1.Controls.Add(Me._lblFormLabel_0)
		Me.Frame1.Controls.Add(Me._lblFormLabel_22)
		Me.Frame1.Controls.Add(Me._lblFormLabel_9)
		Me.Frame1.Controls.Add(Me._lblFormLabel_8)
		Me.Frame1.Controls.Add(Me._lblFormLabel_4)
		Me.Frame1.Controls.Add(Me._lblFormLabel_3)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(256, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(289, 369)
		Me.Frame1.TabIndex = 4
		Me.Frame1.TabStop = False
		'
		'cboP38ASection
		'
		Me.cboP38ASection.BackColor = System.Drawing.SystemColors.Window
		Me.cboP38ASection.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboP38ASection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboP38ASection.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboP38ASection.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboP38ASection.Location = New System.Drawing.Point(88, 336)
		Me.cboP38ASection.Name = "cboP38ASection"
		Me.cboP38ASection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboP38ASection.Size = New System.Drawing.Size(49, 22)
		Me.cboP38ASection.TabIndex = 29
		'
		'txtTotalPay
		'
		Me.txtTotalPay.AcceptsReturn = True
		Me.txtTotalPay.BackColor = System.Drawing.SystemColors.Window
		Me.txtTotalPay.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTotalPay.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTotalPay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTotalPay.Location = New System.Drawing.Point(88, 312)
		Me.txtTotalPay.MaxLength = 9
		Me.txtTotalPay.Name = "txtTotalPay"
		Me.txtTotalPay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTotalPay.Size = New System.Drawing.Size(73, 20)
		Me.txtTotalPay.TabIndex = 28
		Me.txtTotalPay.Tag = "TotalPay"
		Me.txtTotalPay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtWorkType
		'
		Me.txtWorkType.AcceptsReturn = True
		Me.txtWorkType.BackColor = System.Drawing.SystemColors.Window
		Me.txtWorkType.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtWorkType.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtWorkType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtWorkType.Location = New System.Drawing.Point(88, 240)
		Me.txtWorkType.MaxLength = 35
		Me.txtWorkType.Name = "txtWorkType"
		Me.txtWorkType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtWorkType.Size = New System.Drawing.Size(193, 20)
		Me.txtWorkType.TabIndex = 21
		Me.txtWorkType.Tag = "Worktype"
		'
		'txtNINumber
		'
		Me.txtNINumber.AcceptsReturn = True
		Me.txtNINumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtNINumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNINumber.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNINumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNINumber.Location = New System.Drawing.Point(88, 216)
		Me.txtNINumber.MaxLength = 9
		Me.txtNINumber.Name = "txtNINumber"
		Me.txtNINumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNINumber.Size = New System.Drawing.Size(113, 20)
		Me.txtNINumber.TabIndex = 17
		Me.txtNINumber.Tag = "NINumber|2"
		'
		'txtCountry
		'
		Me.txtCountry.AcceptsReturn = True
		Me.txtCountry.BackColor = System.Drawing.SystemColors.Window
		Me.txtCountry.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCountry.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCountry.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCountry.Location = New System.Drawing.Point(88, 192)
		Me.txtCountry.MaxLength = 35
		Me.txtCountry.Name = "txtCountry"
		Me.txtCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCountry.Size = New System.Drawing.Size(113, 20)
		Me.txtCountry.TabIndex = 16
		'
		'txtEmployeePostCode
		'
		Me.txtEmployeePostCode.AcceptsReturn = True
		Me.txtEmployeePostCode.BackColor = System.Drawing.SystemColors.Window
		Me.txtEmployeePostCode.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEmployeePostCode.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEmployeePostCode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmployeePostCode.Location = New System.Drawing.Point(88, 168)
		Me.txtEmployeePostCode.MaxLength = 9
		Me.txtEmployeePostCode.Name = "txtEmployeePostCode"
		Me.txtEmployeePostCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEmployeePostCode.Size = New System.Drawing.Size(73, 20)
		Me.txtEmployeePostCode.TabIndex = 14
		'
		'_txtEmployeeAddress_3
		'
		Me._txtEmployeeAddress_3.AcceptsReturn = True
		Me._txtEmployeeAddress_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtEmployeeAddress_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtEmployeeAddress_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtEmployeeAddress_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmployeeAddress.SetIndex(Me._txtEmployeeAddress_3, CType(3, Short))
		Me._txtEmployeeAddress_3.Location = New System.Drawing.Point(88, 145)
		Me._txtEmployeeAddress_3.MaxLength = 35
		Me._txtEmployeeAddress_3.Name = "_txtEmployeeAddress_3"
		Me._txtEmployeeAddress_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtEmployeeAddress_3.Size = New System.Drawing.Size(193, 20)
		Me._txtEmployeeAddress_3.TabIndex = 12
		'
		'_txtEmployeeAddress_2
		'
		Me._txtEmployeeAddress_2.AcceptsReturn = True
		Me._txtEmployeeAddress_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtEmployeeAddress_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtEmployeeAddress_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtEmployeeAddress_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmployeeAddress.SetIndex(Me._txtEmployeeAddress_2, CType(2, Short))
		Me._txtEmployeeAddress_2.Location = New System.Drawing.Point(88, 121)
		Me._txtEmployeeAddress_2.MaxLength = 35
		Me._txtEmployeeAddress_2.Name = "_txtEmployeeAddress_2"
		Me._txtEmployeeAddress_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtEmployeeAddress_2.Size = New System.Drawing.Size(193, 20)
		Me._txtEmployeeAddress_2.TabIndex = 11
		'
		'_txtEmployeeAddress_1
		'
		Me._txtEmployeeAddress_1.AcceptsReturn = True
		Me._txtEmployeeAddress_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtEmployeeAddress_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtEmployeeAddress_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtEmployeeAddress_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmployeeAddress.SetIndex(Me._txtEmployeeAddress_1, CType(1, Short))
		Me._txtEmployeeAddress_1.Location = New System.Drawing.Point(88, 97)
		Me._txtEmployeeAddress_1.MaxLength = 35
		Me._txtEmployeeAddress_1.Name = "_txtEmployeeAddress_1"
		Me._txtEmployeeAddress_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtEmployeeAddress_1.Size = New System.Drawing.Size(193, 20)
		Me._txtEmployeeAddress_1.TabIndex = 10
		'
		'_txtEmployeeAddress_0
		'
		Me._txtEmployeeAddress_0.AcceptsReturn = True
		Me._txtEmployeeAddress_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtEmployeeAddress_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtEmployeeAddress_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtEmployeeAddress_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmployeeAddress.SetIndex(Me._txtEmployeeAddress_0, CType(0, Short))
		Me._txtEmployeeAddress_0.Location = New System.Drawing.Point(88, 73)
		Me._txtEmployeeAddress_0.MaxLength = 35
		Me._txtEmployeeAddress_0.Name = "_txtEmployeeAddress_0"
		Me._txtEmployeeAddress_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtEmployeeAddress_0.Size = New System.Drawing.Size(193, 20)
		Me._txtEmployeeAddress_0.TabIndex = 9
		Me._txtEmployeeAddress_0.Tag = "EmployeeAddress|0"
		'
		'txtForenames
		'
		Me.txtForenames.AcceptsReturn = True
		Me.txtForenames.BackColor = System.Drawing.SystemColors.Window
		Me.txtForenames.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtForenames.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtForenames.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtForenames.Location = New System.Drawing.Point(88, 43)
		Me.txtForenames.MaxLength = 50
		Me.txtForenames.Name = "txtForenames"
		Me.txtForenames.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtForenames.Size = New System.Drawing.Size(193, 20)
		Me.txtForenames.TabIndex = 6
		Me.txtForenames.Tag = "Forenames|0"
		'
		'txtSurname
		'
		Me.txtSurname.AcceptsReturn = True
		Me.txtSurname.BackColor = System.Drawing.SystemColors.Window
		Me.txtSurname.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSurname.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSurname.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSurname.Location = New System.Drawing.Point(88, 18)
		Me.txtSurname.MaxLength = 35
		Me.txtSurname.Name = "txtSurname"
		Me.txtSurname.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSurname.Size = New System.Drawing.Size(193, 20)
		Me.txtSurname.TabIndex = 5
		Me.txtSurname.Tag = "Surname|0"
		'
		'mecStartDate
		'
		Me.mecStartDate.AllowPromptAsInput = False
		Me.mecStartDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecStartDate.Location = New System.Drawing.Point(88, 264)
		Me.mecStartDate.Mask = "##/##/####"
		Me.mecStartDate.Name = "mecStartDate"
		Me.mecStartDate.Size = New System.Drawing.Size(70, 20)
		Me.mecStartDate.TabIndex = 22
		'
		'mecEndDate
		'
		Me.mecEndDate.AllowPromptAsInput = False
		Me.mecEndDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecEndDate.Location = New System.Drawing.Point(88, 288)
		Me.mecEndDate.Mask = "##/##/####"
		Me.mecEndDate.Name = "mecEndDate"
		Me.mecEndDate.Size = New System.Drawing.Size(70, 20)
		Me.mecEndDate.TabIndex = 23
		'
		'_lblFormLabel_10
		'
		Me._lblFormLabel_10.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_10, CType(10, Short))
		Me._lblFormLabel_10.Location = New System.Drawing.Point(8, 336)
		Me._lblFormLabel_10.Name = "_lblFormLabel_10"
		Me._lblFormLabel_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_10.Size = New System.Drawing.Size(65, 17)
		Me._lblFormLabel_10.TabIndex = 27
		Me._lblFormLabel_10.Text = "Section"
		'
		'_lblFormLabel_7
		'
		Me._lblFormLabel_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_7, CType(7, Short))
		Me._lblFormLabel_7.Location = New System.Drawing.Point(8, 312)
		Me._lblFormLabel_7.Name = "_lblFormLabel_7"
		Me._lblFormLabel_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_7.Size = New System.Drawing.Size(65, 17)
		Me._lblFormLabel_7.TabIndex = 26
		Me._lblFormLabel_7.Text = "Pay"
		'
		'_lblFormLabel_6
		'
		Me._lblFormLabel_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_6, CType(6, Short))
		Me._lblFormLabel_6.Location = New System.Drawing.Point(8, 288)
		Me._lblFormLabel_6.Name = "_lblFormLabel_6"
		Me._lblFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_6.Size = New System.Drawing.Size(65, 17)
		Me._lblFormLabel_6.TabIndex = 25
		Me._lblFormLabel_6.Text = "End Date"
		'
		'_lblFormLabel_5
		'
		Me._lblFormLabel_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_5, CType(5, Short))
		Me._lblFormLabel_5.Location = New System.Drawing.Point(8, 264)
		Me._lblFormLabel_5.Name = "_lblFormLabel_5"
		Me._lblFormLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_5.Size = New System.Drawing.Size(65, 17)
		Me._lblFormLabel_5.TabIndex = 24
		Me._lblFormLabel_5.Text = "Start Date"
		'
		'_lblFormLabel_1
		'
		Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
		Me._lblFormLabel_1.Location = New System.Drawing.Point(8, 240)
		Me._lblFormLabel_1.Name = "_lblFormLabel_1"
		Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_1.Size = New System.Drawing.Size(65, 17)
		Me._lblFormLabel_1.TabIndex = 20
		Me._lblFormLabel_1.Text = "Work Type"
		'
		'_lblFormLabel_0
		'
		Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
		Me._lblFormLabel_0.Location = New System.Drawing.Point(8, 192)
		Me._lblFormLabel_0.Name = "_lblFormLabel_0"
		Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_0.Size = New System.Drawing.Size(65, 17)
		Me._lblFormLabel_0.TabIndex = 19
		Me._lblFormLabel_0.Text = "Country"
		'
		'_lblFormLabel_22
		'
		Me._lblFormLabel_22.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_22.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_22.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_22, CType(22, Short))
		Me._lblFormLabel_22.Location = New System.Drawing.Point(8, 216)
		Me._lblFormLabel_22.Name = "_lblFormLabel_22"
		Me._lblFormLabel_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_22.Size = New System.Drawing.Size(65, 17)
		Me._lblFormLabel_22.TabIndex = 18
		Me._lblFormLabel_22.Text = "NI Number"
		'
		'_lblFormLabel_9
		'
		Me._lblFormLabel_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_9, CType(9, Short))
		Me._lblFormLabel_9.Location = New System.Drawing.Point(8, 172)
		Me._lblFormLabel_9.Name = "_lblFormLabel_9"
		Me._lblFormLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_9.Size = New System.Drawing.Size(65, 17)
		Me._lblFormLabel_9.TabIndex = 15
		Me._lblFormLabel_9.Text = "PostCode"
		'
		'_lblFormLabel_8
		'
		Me._lblFormLabel_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_8, CType(8, Short))
		Me._lblFormLabel_8.Location = New System.Drawing.Point(8, 73)
		Me._lblFormLabel_8.Name = "_lblFormLabel_8"
		Me._lblFormLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_8.Size = New System.Drawing.Size(57, 17)
		Me._lblFormLabel_8.TabIndex = 13
		Me._lblFormLabel_8.Text = "Address"
		'
		'_lblFormLabel_4
		'
		Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_4, CType(4, Short))
		Me._lblFormLabel_4.Location = New System.Drawing.Point(8, 46)
		Me._lblFormLabel_4.Name = "_lblFormLabel_4"
		Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_4.Size = New System.Drawing.Size(67, 17)
		Me._lblFormLabel_4.TabIndex = 8
		Me._lblFormLabel_4.Text = "Forenames"
		'
		'_lblFormLabel_3
		'
		Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
		Me._lblFormLabel_3.Location = New System.Drawing.Point(8, 20)
		Me._lblFormLabel_3.Name = "_lblFormLabel_3"
		Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_3.Size = New System.Drawing.Size(67, 17)
		Me._lblFormLabel_3.TabIndex = 7
		Me._lblFormLabel_3.Text = "Surname"
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(480, 384)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(65, 33)
		Me.cmdCancel.TabIndex = 3
		Me.cmdCancel.Text = "C&lose"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cmdUndo
		'
		Me.cmdUndo.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUndo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUndo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUndo.Location = New System.Drawing.Point(336, 384)
		Me.cmdUndo.Name = "cmdUndo"
		Me.cmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUndo.Size = New System.Drawing.Size(65, 33)
		Me.cmdUndo.TabIndex = 1
		Me.cmdUndo.Text = "&Undo"
		Me.cmdUndo.UseVisualStyleBackColor = False
		'
		'fraCompany
		'
		Me.fraCompany.BackColor = System.Drawing.SystemColors.Control
		Me.fraCompany.Controls.Add(Me.lstP38A)
		Me.fraCompany.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraCompany.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCompany.Location = New System.Drawing.Point(0, 8)
		Me.fraCompany.Name = "fraCompany"
		Me.fraCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraCompany.Size = New System.Drawing.Size(249, 369)
		Me.fraCompany.TabIndex = 0
		Me.fraCompany.TabStop = False
		'
		'lstP38A
		'
		Me.lstP38A.BackColor = System.Drawing.SystemColors.Window
		Me.lstP38A.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstP38A.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstP38A.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstP38A.ItemHeight = 14
		Me.lstP38A.Location = New System.Drawing.Point(8, 16)
		Me.lstP38A.Name = "lstP38A"
		Me.lstP38A.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstP38A.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
		Me.lstP38A.Size = New System.Drawing.Size(233, 340)
		Me.lstP38A.TabIndex = 31
		'
		'frmP38A
		'
		Me.AcceptButton = Me.cmdSave
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(552, 423)
		Me.Controls.Add(Me.cmdPrint)
		Me.Controls.Add(Me.cmdDelete)
		Me.Controls.Add(Me.cmdAddNew)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.cmdUndo)
		Me.Controls.Add(Me.fraCompany)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(4, 30)
		Me.Name = "frmP38A"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Enter P38A Employee Details"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.fraCompany.ResumeLayout(False)
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtEmployeeAddress, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
