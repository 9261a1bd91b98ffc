<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateCSVFile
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
	Public WithEvents txtNoWeeks As System.Windows.Forms.TextBox
	Public WithEvents chkIncludeLeavers As System.Windows.Forms.CheckBox
	Public WithEvents txtTaxWM As System.Windows.Forms.TextBox
	Public WithEvents lblNoWeeks As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents _optPayFrequency_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optPayFrequency_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optPayFrequency_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optPayFrequency_4 As System.Windows.Forms.RadioButton
	Public WithEvents fraPayFrequency As System.Windows.Forms.GroupBox
	Public WithEvents cmdSearch As System.Windows.Forms.Button
	Public WithEvents lblDestination As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents chkSelectAllOthers As System.Windows.Forms.CheckBox
	Public WithEvents chkSelectAllDeductions As System.Windows.Forms.CheckBox
	Public WithEvents chkSelectAllAdditions As System.Windows.Forms.CheckBox
	Public WithEvents lstBureau As System.Windows.Forms.CheckedListBox
	Public WithEvents lstDeduction As System.Windows.Forms.CheckedListBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdCreateFile As System.Windows.Forms.Button
	Public WithEvents lstAddition As System.Windows.Forms.CheckedListBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents optPayFrequency As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdCreateFile = New System.Windows.Forms.Button
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.txtNoWeeks = New System.Windows.Forms.TextBox
		Me.chkIncludeLeavers = New System.Windows.Forms.CheckBox
		Me.txtTaxWM = New System.Windows.Forms.TextBox
		Me.lblNoWeeks = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.fraPayFrequency = New System.Windows.Forms.GroupBox
		Me._optPayFrequency_1 = New System.Windows.Forms.RadioButton
		Me._optPayFrequency_2 = New System.Windows.Forms.RadioButton
		Me._optPayFrequency_3 = New System.Windows.Forms.RadioButton
		Me._optPayFrequency_4 = New System.Windows.Forms.RadioButton
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.cmdSearch = New System.Windows.Forms.Button
		Me.lblDestination = New System.Windows.Forms.Label
		Me.chkSelectAllOthers = New System.Windows.Forms.CheckBox
		Me.chkSelectAllDeductions = New System.Windows.Forms.CheckBox
		Me.chkSelectAllAdditions = New System.Windows.Forms.CheckBox
		Me.lstBureau = New System.Windows.Forms.CheckedListBox
		Me.lstDeduction = New System.Windows.Forms.CheckedListBox
		Me.lstAddition = New System.Windows.Forms.CheckedListBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.optPayFrequency = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.Frame2.SuspendLayout()
		Me.fraPayFrequency.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.optPayFrequency, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(587, 487)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(65, 43)
		Me.cmdCancel.TabIndex = 13
		Me.cmdCancel.Text = "&Cancel"
		Me.ToolTip1.SetToolTip(Me.cmdCancel, "Click to exit ")
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.cmdCreateFile.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCreateFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCreateFile.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCreateFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCreateFile.Location = New System.Drawing.Point(516, 487)
		Me.cmdCreateFile.Name = "cmdCreateFile"
		Me.cmdCreateFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCreateFile.Size = New System.Drawing.Size(65, 43)
		Me.cmdCreateFile.TabIndex = 12
		Me.cmdCreateFile.Text = "C&reate File"
		Me.ToolTip1.SetToolTip(Me.cmdCreateFile, "Click to Create File")
		Me.cmdCreateFile.UseVisualStyleBackColor = False
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.txtNoWeeks)
		Me.Frame2.Controls.Add(Me.chkIncludeLeavers)
		Me.Frame2.Controls.Add(Me.txtTaxWM)
		Me.Frame2.Controls.Add(Me.lblNoWeeks)
		Me.Frame2.Controls.Add(Me.Label1)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(544, 288)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(108, 129)
		Me.Frame2.TabIndex = 22
		Me.Frame2.TabStop = False
		Me.txtNoWeeks.AcceptsReturn = True
		Me.txtNoWeeks.BackColor = System.Drawing.SystemColors.Window
		Me.txtNoWeeks.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNoWeeks.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNoWeeks.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNoWeeks.Location = New System.Drawing.Point(63, 103)
		Me.txtNoWeeks.MaxLength = 0
		Me.txtNoWeeks.Name = "txtNoWeeks"
		Me.txtNoWeeks.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNoWeeks.Size = New System.Drawing.Size(33, 20)
		Me.txtNoWeeks.TabIndex = 9
		Me.txtNoWeeks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.chkIncludeLeavers.BackColor = System.Drawing.SystemColors.Control
		Me.chkIncludeLeavers.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkIncludeLeavers.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkIncludeLeavers.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkIncludeLeavers.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkIncludeLeavers.Location = New System.Drawing.Point(7, 48)
		Me.chkIncludeLeavers.Name = "chkIncludeLeavers"
		Me.chkIncludeLeavers.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkIncludeLeavers.Size = New System.Drawing.Size(90, 49)
		Me.chkIncludeLeavers.TabIndex = 8
		Me.chkIncludeLeavers.Text = "Include Leavers and On-Holds"
		Me.chkIncludeLeavers.UseVisualStyleBackColor = False
		Me.txtTaxWM.AcceptsReturn = True
		Me.txtTaxWM.BackColor = System.Drawing.SystemColors.Window
		Me.txtTaxWM.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTaxWM.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTaxWM.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTaxWM.Location = New System.Drawing.Point(66, 23)
		Me.txtTaxWM.MaxLength = 0
		Me.txtTaxWM.Name = "txtTaxWM"
		Me.txtTaxWM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTaxWM.Size = New System.Drawing.Size(33, 20)
		Me.txtTaxWM.TabIndex = 7
		Me.txtTaxWM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.lblNoWeeks.BackColor = System.Drawing.SystemColors.Control
		Me.lblNoWeeks.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNoWeeks.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNoWeeks.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNoWeeks.Location = New System.Drawing.Point(8, 100)
		Me.lblNoWeeks.Name = "lblNoWeeks"
		Me.lblNoWeeks.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNoWeeks.Size = New System.Drawing.Size(53, 25)
		Me.lblNoWeeks.TabIndex = 24
		Me.lblNoWeeks.Text = "Enter No. Weeks"
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(53, 33)
		Me.Label1.TabIndex = 23
		Me.Label1.Text = "Enter Tax WM"
		Me.fraPayFrequency.BackColor = System.Drawing.SystemColors.Control
		Me.fraPayFrequency.Controls.Add(Me._optPayFrequency_1)
		Me.fraPayFrequency.Controls.Add(Me._optPayFrequency_2)
		Me.fraPayFrequency.Controls.Add(Me._optPayFrequency_3)
		Me.fraPayFrequency.Controls.Add(Me._optPayFrequency_4)
		Me.fraPayFrequency.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPayFrequency.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPayFrequency.Location = New System.Drawing.Point(440, 288)
		Me.fraPayFrequency.Name = "fraPayFrequency"
		Me.fraPayFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPayFrequency.Size = New System.Drawing.Size(104, 129)
		Me.fraPayFrequency.TabIndex = 6
		Me.fraPayFrequency.TabStop = False
		Me.fraPayFrequency.Text = "Pay Frequency"
		Me._optPayFrequency_1.BackColor = System.Drawing.SystemColors.Control
		Me._optPayFrequency_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPayFrequency_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optPayFrequency_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPayFrequency.SetIndex(Me._optPayFrequency_1, CType(1, Short))
		Me._optPayFrequency_1.Location = New System.Drawing.Point(8, 16)
		Me._optPayFrequency_1.Name = "_optPayFrequency_1"
		Me._optPayFrequency_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPayFrequency_1.Size = New System.Drawing.Size(65, 17)
		Me._optPayFrequency_1.TabIndex = 14
		Me._optPayFrequency_1.TabStop = True
		Me._optPayFrequency_1.Text = "Weekly"
		Me._optPayFrequency_1.UseVisualStyleBackColor = False
		Me._optPayFrequency_2.BackColor = System.Drawing.SystemColors.Control
		Me._optPayFrequency_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPayFrequency_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optPayFrequency_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPayFrequency.SetIndex(Me._optPayFrequency_2, CType(2, Short))
		Me._optPayFrequency_2.Location = New System.Drawing.Point(8, 40)
		Me._optPayFrequency_2.Name = "_optPayFrequency_2"
		Me._optPayFrequency_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPayFrequency_2.Size = New System.Drawing.Size(73, 17)
		Me._optPayFrequency_2.TabIndex = 15
		Me._optPayFrequency_2.TabStop = True
		Me._optPayFrequency_2.Text = "2 Weekly"
		Me._optPayFrequency_2.UseVisualStyleBackColor = False
		Me._optPayFrequency_3.BackColor = System.Drawing.SystemColors.Control
		Me._optPayFrequency_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPayFrequency_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optPayFrequency_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPayFrequency.SetIndex(Me._optPayFrequency_3, CType(3, Short))
		Me._optPayFrequency_3.Location = New System.Drawing.Point(8, 62)
		Me._optPayFrequency_3.Name = "_optPayFrequency_3"
		Me._optPayFrequency_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPayFrequency_3.Size = New System.Drawing.Size(73, 17)
		Me._optPayFrequency_3.TabIndex = 16
		Me._optPayFrequency_3.TabStop = True
		Me._optPayFrequency_3.Text = "4 Weekly"
		Me._optPayFrequency_3.UseVisualStyleBackColor = False
		Me._optPayFrequency_4.BackColor = System.Drawing.SystemColors.Control
		Me._optPayFrequency_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPayFrequency_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optPayFrequency_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPayFrequency.SetIndex(Me._optPayFrequency_4, CType(4, Short))
		Me._optPayFrequency_4.Location = New System.Drawing.Point(8, 83)
		Me._optPayFrequency_4.Name = "_optPayFrequency_4"
		Me._optPayFrequency_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPayFrequency_4.Size = New System.Drawing.Size(65, 17)
		Me._optPayFrequency_4.TabIndex = 17
		Me._optPayFrequency_4.TabStop = True
		Me._optPayFrequency_4.Text = "Monthly"
		Me._optPayFrequency_4.UseVisualStyleBackColor = False
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.cmdSearch)
		Me.Frame1.Controls.Add(Me.lblDestination)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 432)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(644, 49)
		Me.Frame1.TabIndex = 21
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "File Location"
		Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSearch.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSearch.Location = New System.Drawing.Point(592, 16)
		Me.cmdSearch.Name = "cmdSearch"
		Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSearch.Size = New System.Drawing.Size(27, 20)
		Me.cmdSearch.TabIndex = 11
		Me.cmdSearch.Text = "..."
		Me.cmdSearch.UseVisualStyleBackColor = False
		Me.lblDestination.BackColor = System.Drawing.SystemColors.Info
		Me.lblDestination.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDestination.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDestination.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDestination.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDestination.Location = New System.Drawing.Point(8, 16)
		Me.lblDestination.Name = "lblDestination"
		Me.lblDestination.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDestination.Size = New System.Drawing.Size(569, 20)
		Me.lblDestination.TabIndex = 10
		Me.chkSelectAllOthers.BackColor = System.Drawing.SystemColors.Control
		Me.chkSelectAllOthers.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSelectAllOthers.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSelectAllOthers.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSelectAllOthers.Location = New System.Drawing.Point(440, 264)
		Me.chkSelectAllOthers.Name = "chkSelectAllOthers"
		Me.chkSelectAllOthers.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSelectAllOthers.Size = New System.Drawing.Size(153, 17)
		Me.chkSelectAllOthers.TabIndex = 5
		Me.chkSelectAllOthers.Text = "Select All Others"
		Me.chkSelectAllOthers.UseVisualStyleBackColor = False
		Me.chkSelectAllDeductions.BackColor = System.Drawing.SystemColors.Control
		Me.chkSelectAllDeductions.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSelectAllDeductions.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSelectAllDeductions.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSelectAllDeductions.Location = New System.Drawing.Point(224, 408)
		Me.chkSelectAllDeductions.Name = "chkSelectAllDeductions"
		Me.chkSelectAllDeductions.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSelectAllDeductions.Size = New System.Drawing.Size(153, 17)
		Me.chkSelectAllDeductions.TabIndex = 3
		Me.chkSelectAllDeductions.Text = "Select All Deductions"
		Me.chkSelectAllDeductions.UseVisualStyleBackColor = False
		Me.chkSelectAllAdditions.BackColor = System.Drawing.SystemColors.Control
		Me.chkSelectAllAdditions.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSelectAllAdditions.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSelectAllAdditions.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSelectAllAdditions.Location = New System.Drawing.Point(8, 408)
		Me.chkSelectAllAdditions.Name = "chkSelectAllAdditions"
		Me.chkSelectAllAdditions.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSelectAllAdditions.Size = New System.Drawing.Size(153, 17)
		Me.chkSelectAllAdditions.TabIndex = 1
		Me.chkSelectAllAdditions.Text = "Select All Additions"
		Me.chkSelectAllAdditions.UseVisualStyleBackColor = False
		Me.lstBureau.BackColor = System.Drawing.SystemColors.Window
		Me.lstBureau.CheckOnClick = True
		Me.lstBureau.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstBureau.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstBureau.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstBureau.Location = New System.Drawing.Point(440, 24)
		Me.lstBureau.Name = "lstBureau"
		Me.lstBureau.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstBureau.Size = New System.Drawing.Size(212, 229)
		Me.lstBureau.TabIndex = 4
		Me.lstDeduction.BackColor = System.Drawing.SystemColors.Window
		Me.lstDeduction.CheckOnClick = True
		Me.lstDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstDeduction.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstDeduction.Location = New System.Drawing.Point(224, 24)
		Me.lstDeduction.Name = "lstDeduction"
		Me.lstDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstDeduction.Size = New System.Drawing.Size(208, 379)
		Me.lstDeduction.TabIndex = 2
		Me.lstAddition.BackColor = System.Drawing.SystemColors.Window
		Me.lstAddition.CheckOnClick = True
		Me.lstAddition.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstAddition.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstAddition.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstAddition.Location = New System.Drawing.Point(8, 24)
		Me.lstAddition.Name = "lstAddition"
		Me.lstAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstAddition.Size = New System.Drawing.Size(208, 379)
		Me.lstAddition.TabIndex = 0
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(440, 8)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(121, 17)
		Me.Label4.TabIndex = 20
		Me.Label4.Text = "Other"
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(224, 8)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(121, 17)
		Me.Label3.TabIndex = 19
		Me.Label3.Text = "Deductions"
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 8)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(121, 17)
		Me.Label2.TabIndex = 18
		Me.Label2.Text = "Additions"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 14!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(660, 537)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.fraPayFrequency)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.chkSelectAllOthers)
		Me.Controls.Add(Me.chkSelectAllDeductions)
		Me.Controls.Add(Me.chkSelectAllAdditions)
		Me.Controls.Add(Me.lstBureau)
		Me.Controls.Add(Me.lstDeduction)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdCreateFile)
		Me.Controls.Add(Me.lstAddition)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(4, 30)
		Me.Name = "frmCreateCSVFile"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Create Import File"
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.fraPayFrequency.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		CType(Me.optPayFrequency, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
