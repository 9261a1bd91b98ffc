<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmViewFBIResponses
	Inherits System.Windows.Forms.Form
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
    Public WithEvents drlDriveListBox As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Public WithEvents dlbDirectoryList As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Public WithEvents cmdError As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents _OptFBIType_9 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_8 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_0 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_2 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_3 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_4 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_5 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_6 As System.Windows.Forms.RadioButton
    Public WithEvents _OptFBIType_7 As System.Windows.Forms.RadioButton
    Public WithEvents lnFBI As System.Windows.Forms.Label
    Public WithEvents fraFBIType As System.Windows.Forms.GroupBox
    Public WithEvents cboSection As System.Windows.Forms.ComboBox
    Public WithEvents txtDescription As System.Windows.Forms.TextBox
    Public WithEvents fraSection As System.Windows.Forms.GroupBox
    Public WithEvents lstCompany As System.Windows.Forms.ListBox
    Public WithEvents fraCompany As System.Windows.Forms.GroupBox
    Public WithEvents lblError As System.Windows.Forms.Label
    Public WithEvents OptFBIType As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdPrint = New System.Windows.Forms.Button
		Me.cmdError = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.drlDriveListBox = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
		Me.dlbDirectoryList = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox
		Me.fraFBIType = New System.Windows.Forms.GroupBox
		Me._OptFBIType_9 = New System.Windows.Forms.RadioButton
		Me._OptFBIType_8 = New System.Windows.Forms.RadioButton
		Me._OptFBIType_0 = New System.Windows.Forms.RadioButton
		Me._OptFBIType_1 = New System.Windows.Forms.RadioButton
		Me._OptFBIType_2 = New System.Windows.Forms.RadioButton
		Me._OptFBIType_3 = New System.Windows.Forms.RadioButton
		Me._OptFBIType_4 = New System.Windows.Forms.RadioButton
		Me._OptFBIType_5 = New System.Windows.Forms.RadioButton
		Me._OptFBIType_6 = New System.Windows.Forms.RadioButton
		Me._OptFBIType_7 = New System.Windows.Forms.RadioButton
		Me.lnFBI = New System.Windows.Forms.Label
		Me.fraCompany = New System.Windows.Forms.GroupBox
		Me.fraSection = New System.Windows.Forms.GroupBox
		Me.cboSection = New System.Windows.Forms.ComboBox
		Me.txtDescription = New System.Windows.Forms.TextBox
		Me.lstCompany = New System.Windows.Forms.ListBox
		Me.lblError = New System.Windows.Forms.Label
		Me.OptFBIType = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
		Me.lstSelection = New System.Windows.Forms.ListBox
		Me.fraRTI = New System.Windows.Forms.GroupBox
		Me.optEPS = New System.Windows.Forms.RadioButton
		Me.optFPS = New System.Windows.Forms.RadioButton
		Me.fraFBIType.SuspendLayout()
		Me.fraCompany.SuspendLayout()
		Me.fraSection.SuspendLayout()
		CType(Me.OptFBIType, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraRTI.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdPrint
		'
		Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPrint.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPrint.Location = New System.Drawing.Point(464, 489)
		Me.cmdPrint.Name = "cmdPrint"
		Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPrint.Size = New System.Drawing.Size(73, 37)
		Me.cmdPrint.TabIndex = 25
		Me.cmdPrint.Text = "&Print"
		Me.ToolTip1.SetToolTip(Me.cmdPrint, "Cancel the log on")
		Me.cmdPrint.UseVisualStyleBackColor = False
		'
		'cmdError
		'
		Me.cmdError.BackColor = System.Drawing.SystemColors.Control
		Me.cmdError.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdError.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdError.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdError.Location = New System.Drawing.Point(543, 489)
		Me.cmdError.Name = "cmdError"
		Me.cmdError.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdError.Size = New System.Drawing.Size(73, 37)
		Me.cmdError.TabIndex = 21
		Me.cmdError.Text = "&Retrieve Errors"
		Me.ToolTip1.SetToolTip(Me.cmdError, "Cancel the log on")
		Me.cmdError.UseVisualStyleBackColor = False
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(622, 489)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(65, 37)
		Me.cmdCancel.TabIndex = 20
		Me.cmdCancel.Text = "&Cancel"
		Me.ToolTip1.SetToolTip(Me.cmdCancel, "Cancel the log on")
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'drlDriveListBox
		'
		Me.drlDriveListBox.BackColor = System.Drawing.SystemColors.Window
		Me.drlDriveListBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.drlDriveListBox.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.drlDriveListBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.drlDriveListBox.FormattingEnabled = True
		Me.drlDriveListBox.Location = New System.Drawing.Point(264, 161)
		Me.drlDriveListBox.Name = "drlDriveListBox"
		Me.drlDriveListBox.Size = New System.Drawing.Size(421, 21)
		Me.drlDriveListBox.TabIndex = 24
		'
		'dlbDirectoryList
		'
		Me.dlbDirectoryList.BackColor = System.Drawing.SystemColors.Window
		Me.dlbDirectoryList.Cursor = System.Windows.Forms.Cursors.Default
		Me.dlbDirectoryList.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.dlbDirectoryList.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dlbDirectoryList.FormattingEnabled = True
		Me.dlbDirectoryList.IntegralHeight = False
		Me.dlbDirectoryList.Location = New System.Drawing.Point(264, 188)
		Me.dlbDirectoryList.Name = "dlbDirectoryList"
		Me.dlbDirectoryList.Size = New System.Drawing.Size(421, 81)
		Me.dlbDirectoryList.TabIndex = 22
		'
		'fraFBIType
		'
		Me.fraFBIType.BackColor = System.Drawing.SystemColors.Control
		Me.fraFBIType.Controls.Add(Me._OptFBIType_9)
		Me.fraFBIType.Controls.Add(Me._OptFBIType_8)
		Me.fraFBIType.Controls.Add(Me._OptFBIType_0)
		Me.fraFBIType.Controls.Add(Me._OptFBIType_1)
		Me.fraFBIType.Controls.Add(Me._OptFBIType_2)
		Me.fraFBIType.Controls.Add(Me._OptFBIType_3)
		Me.fraFBIType.Controls.Add(Me._OptFBIType_4)
		Me.fraFBIType.Controls.Add(Me._OptFBIType_5)
		Me.fraFBIType.Controls.Add(Me._OptFBIType_6)
		Me.fraFBIType.Controls.Add(Me._OptFBIType_7)
		Me.fraFBIType.Controls.Add(Me.lnFBI)
		Me.fraFBIType.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraFBIType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraFBIType.Location = New System.Drawing.Point(264, 8)
		Me.fraFBIType.Name = "fraFBIType"
		Me.fraFBIType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraFBIType.Size = New System.Drawing.Size(421, 91)
		Me.fraFBIType.TabIndex = 10
		Me.fraFBIType.TabStop = False
		Me.fraFBIType.Text = "IN Year                                       End of Year"
		'
		'_OptFBIType_9
		'
		Me._OptFBIType_9.BackColor = System.Drawing.SystemColors.Control
		Me._OptFBIType_9.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._OptFBIType_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptFBIType_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._OptFBIType_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptFBIType.SetIndex(Me._OptFBIType_9, CType(9, Short))
		Me._OptFBIType_9.Location = New System.Drawing.Point(294, 32)
		Me._OptFBIType_9.Name = "_OptFBIType_9"
		Me._OptFBIType_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptFBIType_9.Size = New System.Drawing.Size(121, 17)
		Me._OptFBIType_9.TabIndex = 27
		Me._OptFBIType_9.TabStop = True
		Me._OptFBIType_9.Text = "CIS Monthly Return"
		Me._OptFBIType_9.UseVisualStyleBackColor = False
		'
		'_OptFBIType_8
		'
		Me._OptFBIType_8.BackColor = System.Drawing.SystemColors.Control
		Me._OptFBIType_8.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._OptFBIType_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptFBIType_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._OptFBIType_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptFBIType.SetIndex(Me._OptFBIType_8, CType(8, Short))
		Me._OptFBIType_8.Location = New System.Drawing.Point(294, 16)
		Me._OptFBIType_8.Name = "_OptFBIType_8"
		Me._OptFBIType_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptFBIType_8.Size = New System.Drawing.Size(121, 17)
		Me._OptFBIType_8.TabIndex = 26
		Me._OptFBIType_8.TabStop = True
		Me._OptFBIType_8.Text = "CIS Verification"
		Me._OptFBIType_8.UseVisualStyleBackColor = False
		'
		'_OptFBIType_0
		'
		Me._OptFBIType_0.BackColor = System.Drawing.SystemColors.Control
		Me._OptFBIType_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._OptFBIType_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptFBIType_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._OptFBIType_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptFBIType.SetIndex(Me._OptFBIType_0, CType(0, Short))
		Me._OptFBIType_0.Location = New System.Drawing.Point(8, 16)
		Me._OptFBIType_0.Name = "_OptFBIType_0"
		Me._OptFBIType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptFBIType_0.Size = New System.Drawing.Size(89, 17)
		Me._OptFBIType_0.TabIndex = 18
		Me._OptFBIType_0.TabStop = True
		Me._OptFBIType_0.Text = "P45(1)"
		Me._OptFBIType_0.UseVisualStyleBackColor = False
		'
		'_OptFBIType_1
		'
		Me._OptFBIType_1.BackColor = System.Drawing.SystemColors.Control
		Me._OptFBIType_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._OptFBIType_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptFBIType_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._OptFBIType_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptFBIType.SetIndex(Me._OptFBIType_1, CType(1, Short))
		Me._OptFBIType_1.Location = New System.Drawing.Point(8, 48)
		Me._OptFBIType_1.Name = "_OptFBIType_1"
		Me._OptFBIType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptFBIType_1.Size = New System.Drawing.Size(89, 17)
		Me._OptFBIType_1.TabIndex = 17
		Me._OptFBIType_1.TabStop = True
		Me._OptFBIType_1.Text = "P45(3)"
		Me._OptFBIType_1.UseVisualStyleBackColor = False
		'
		'_OptFBIType_2
		'
		Me._OptFBIType_2.BackColor = System.Drawing.SystemColors.Control
		Me._OptFBIType_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._OptFBIType_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptFBIType_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._OptFBIType_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptFBIType.SetIndex(Me._OptFBIType_2, CType(2, Short))
		Me._OptFBIType_2.Location = New System.Drawing.Point(8, 64)
		Me._OptFBIType_2.Name = "_OptFBIType_2"
		Me._OptFBIType_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptFBIType_2.Size = New System.Drawing.Size(89, 17)
		Me._OptFBIType_2.TabIndex = 16
		Me._OptFBIType_2.TabStop = True
		Me._OptFBIType_2.Text = "P46"
		Me._OptFBIType_2.UseVisualStyleBackColor = False
		'
		'_OptFBIType_3
		'
		Me._OptFBIType_3.BackColor = System.Drawing.SystemColors.Control
		Me._OptFBIType_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._OptFBIType_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptFBIType_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._OptFBIType_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptFBIType.SetIndex(Me._OptFBIType_3, CType(3, Short))
		Me._OptFBIType_3.Location = New System.Drawing.Point(8, 32)
		Me._OptFBIType_3.Name = "_OptFBIType_3"
		Me._OptFBIType_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptFBIType_3.Size = New System.Drawing.Size(89, 17)
		Me._OptFBIType_3.TabIndex = 15
		Me._OptFBIType_3.TabStop = True
		Me._OptFBIType_3.Text = "WNU"
		Me._OptFBIType_3.UseVisualStyleBackColor = False
		'
		'_OptFBIType_4
		'
		Me._OptFBIType_4.BackColor = System.Drawing.SystemColors.Control
		Me._OptFBIType_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._OptFBIType_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptFBIType_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._OptFBIType_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptFBIType.SetIndex(Me._OptFBIType_4, CType(4, Short))
		Me._OptFBIType_4.Location = New System.Drawing.Point(152, 16)
		Me._OptFBIType_4.Name = "_OptFBIType_4"
		Me._OptFBIType_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptFBIType_4.Size = New System.Drawing.Size(121, 17)
		Me._OptFBIType_4.TabIndex = 14
		Me._OptFBIType_4.TabStop = True
		Me._OptFBIType_4.Text = "Full and Complete"
		Me._OptFBIType_4.UseVisualStyleBackColor = False
		'
		'_OptFBIType_5
		'
		Me._OptFBIType_5.BackColor = System.Drawing.SystemColors.Control
		Me._OptFBIType_5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._OptFBIType_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptFBIType_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._OptFBIType_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptFBIType.SetIndex(Me._OptFBIType_5, CType(5, Short))
		Me._OptFBIType_5.Location = New System.Drawing.Point(152, 32)
		Me._OptFBIType_5.Name = "_OptFBIType_5"
		Me._OptFBIType_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptFBIType_5.Size = New System.Drawing.Size(121, 17)
		Me._OptFBIType_5.TabIndex = 13
		Me._OptFBIType_5.TabStop = True
		Me._OptFBIType_5.Text = "P38A"
		Me._OptFBIType_5.UseVisualStyleBackColor = False
		'
		'_OptFBIType_6
		'
		Me._OptFBIType_6.BackColor = System.Drawing.SystemColors.Control
		Me._OptFBIType_6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._OptFBIType_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptFBIType_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._OptFBIType_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptFBIType.SetIndex(Me._OptFBIType_6, CType(6, Short))
		Me._OptFBIType_6.Location = New System.Drawing.Point(152, 48)
		Me._OptFBIType_6.Name = "_OptFBIType_6"
		Me._OptFBIType_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptFBIType_6.Size = New System.Drawing.Size(121, 17)
		Me._OptFBIType_6.TabIndex = 12
		Me._OptFBIType_6.TabStop = True
		Me._OptFBIType_6.Text = "P14 Part"
		Me._OptFBIType_6.UseVisualStyleBackColor = False
		'
		'_OptFBIType_7
		'
		Me._OptFBIType_7.BackColor = System.Drawing.SystemColors.Control
		Me._OptFBIType_7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._OptFBIType_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptFBIType_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._OptFBIType_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptFBIType.SetIndex(Me._OptFBIType_7, CType(7, Short))
		Me._OptFBIType_7.Location = New System.Drawing.Point(152, 64)
		Me._OptFBIType_7.Name = "_OptFBIType_7"
		Me._OptFBIType_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptFBIType_7.Size = New System.Drawing.Size(121, 17)
		Me._OptFBIType_7.TabIndex = 11
		Me._OptFBIType_7.TabStop = True
		Me._OptFBIType_7.Text = "P35 Part"
		Me._OptFBIType_7.UseVisualStyleBackColor = False
		'
		'lnFBI
		'
		Me.lnFBI.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lnFBI.Location = New System.Drawing.Point(48, 8)
		Me.lnFBI.Name = "lnFBI"
		Me.lnFBI.Size = New System.Drawing.Size(112, 1)
		Me.lnFBI.TabIndex = 28
		'
		'fraCompany
		'
		Me.fraCompany.BackColor = System.Drawing.SystemColors.Control
		Me.fraCompany.Controls.Add(Me.fraSection)
		Me.fraCompany.Controls.Add(Me.lstCompany)
		Me.fraCompany.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraCompany.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCompany.Location = New System.Drawing.Point(8, 8)
		Me.fraCompany.Name = "fraCompany"
		Me.fraCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraCompany.Size = New System.Drawing.Size(241, 472)
		Me.fraCompany.TabIndex = 0
		Me.fraCompany.TabStop = False
		Me.fraCompany.Text = "Companies"
		'
		'fraSection
		'
		Me.fraSection.BackColor = System.Drawing.SystemColors.Control
		Me.fraSection.Controls.Add(Me.cboSection)
		Me.fraSection.Controls.Add(Me.txtDescription)
		Me.fraSection.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraSection.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSection.Location = New System.Drawing.Point(16, 344)
		Me.fraSection.Name = "fraSection"
		Me.fraSection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSection.Size = New System.Drawing.Size(209, 81)
		Me.fraSection.TabIndex = 5
		Me.fraSection.TabStop = False
		Me.fraSection.Text = "Section"
		'
		'cboSection
		'
		Me.cboSection.BackColor = System.Drawing.SystemColors.Window
		Me.cboSection.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboSection.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboSection.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSection.Location = New System.Drawing.Point(8, 24)
		Me.cboSection.Name = "cboSection"
		Me.cboSection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboSection.Size = New System.Drawing.Size(65, 22)
		Me.cboSection.TabIndex = 7
		'
		'txtDescription
		'
		Me.txtDescription.AcceptsReturn = True
		Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
		Me.txtDescription.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDescription.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDescription.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDescription.Location = New System.Drawing.Point(8, 56)
		Me.txtDescription.MaxLength = 35
		Me.txtDescription.Name = "txtDescription"
		Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDescription.Size = New System.Drawing.Size(153, 20)
		Me.txtDescription.TabIndex = 6
		'
		'lstCompany
		'
		Me.lstCompany.BackColor = System.Drawing.SystemColors.Window
		Me.lstCompany.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstCompany.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstCompany.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstCompany.ItemHeight = 14
		Me.lstCompany.Location = New System.Drawing.Point(8, 16)
		Me.lstCompany.Name = "lstCompany"
		Me.lstCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstCompany.Size = New System.Drawing.Size(224, 326)
		Me.lstCompany.TabIndex = 1
		'
		'lblError
		'
		Me.lblError.BackColor = System.Drawing.SystemColors.Control
		Me.lblError.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblError.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblError.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblError.Location = New System.Drawing.Point(266, 422)
		Me.lblError.Name = "lblError"
		Me.lblError.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblError.Size = New System.Drawing.Size(421, 55)
		Me.lblError.TabIndex = 19
		'
		'lstSelection
		'
		Me.lstSelection.FormattingEnabled = True
		Me.lstSelection.ItemHeight = 14
		Me.lstSelection.Location = New System.Drawing.Point(264, 275)
		Me.lstSelection.Name = "lstSelection"
		Me.lstSelection.Size = New System.Drawing.Size(421, 144)
		Me.lstSelection.TabIndex = 26
		'
		'fraRTI
		'
		Me.fraRTI.Controls.Add(Me.optEPS)
		Me.fraRTI.Controls.Add(Me.optFPS)
		Me.fraRTI.Location = New System.Drawing.Point(266, 107)
		Me.fraRTI.Name = "fraRTI"
		Me.fraRTI.Size = New System.Drawing.Size(418, 45)
		Me.fraRTI.TabIndex = 27
		Me.fraRTI.TabStop = False
		Me.fraRTI.Text = "RTI"
		'
		'optEPS
		'
		Me.optEPS.AutoSize = True
		Me.optEPS.Location = New System.Drawing.Point(150, 20)
		Me.optEPS.Name = "optEPS"
		Me.optEPS.Size = New System.Drawing.Size(44, 18)
		Me.optEPS.TabIndex = 2
		Me.optEPS.TabStop = True
		Me.optEPS.Text = "EPS"
		Me.optEPS.UseVisualStyleBackColor = True
		'
		'optFPS
		'
		Me.optFPS.AutoSize = True
		Me.optFPS.Location = New System.Drawing.Point(51, 20)
		Me.optFPS.Name = "optFPS"
		Me.optFPS.Size = New System.Drawing.Size(44, 18)
		Me.optFPS.TabIndex = 0
		Me.optFPS.TabStop = True
		Me.optFPS.Text = "FPS"
		Me.optFPS.UseVisualStyleBackColor = True
		'
		'frmViewFBIResponses
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(697, 538)
		Me.Controls.Add(Me.fraRTI)
		Me.Controls.Add(Me.lstSelection)
		Me.Controls.Add(Me.cmdPrint)
		Me.Controls.Add(Me.drlDriveListBox)
		Me.Controls.Add(Me.dlbDirectoryList)
		Me.Controls.Add(Me.cmdError)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.fraFBIType)
		Me.Controls.Add(Me.fraCompany)
		Me.Controls.Add(Me.lblError)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(4, 30)
		Me.Name = "frmViewFBIResponses"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "View FBI Responses"
		Me.fraFBIType.ResumeLayout(False)
		Me.fraCompany.ResumeLayout(False)
		Me.fraSection.ResumeLayout(False)
		Me.fraSection.PerformLayout()
		CType(Me.OptFBIType, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraRTI.ResumeLayout(False)
		Me.fraRTI.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lstSelection As System.Windows.Forms.ListBox
    Friend WithEvents fraRTI As System.Windows.Forms.GroupBox
    Friend WithEvents optEPS As System.Windows.Forms.RadioButton
    Friend WithEvents optFPS As System.Windows.Forms.RadioButton
#End Region
End Class
