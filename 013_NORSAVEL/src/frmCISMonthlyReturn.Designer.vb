<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCISMonthlyReturn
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
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cboMonthEnding As System.Windows.Forms.ComboBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents lvwSubContractors As System.Windows.Forms.ListView
	Public WithEvents _TabCIS_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents chkNilReturn As System.Windows.Forms.CheckBox
	Public WithEvents chkEmpStatus As System.Windows.Forms.CheckBox
	Public WithEvents chkVerification As System.Windows.Forms.CheckBox
	Public WithEvents chkInfoCorrect As System.Windows.Forms.CheckBox
	Public WithEvents chkInactivity As System.Windows.Forms.CheckBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents _TabCIS_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents TabCIS As System.Windows.Forms.TabControl
	Public WithEvents cmdScheduleSubmission As System.Windows.Forms.Button
	Public WithEvents chkTestInLive As System.Windows.Forms.CheckBox
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents cmdVSIPS As System.Windows.Forms.Button
	Public WithEvents cmdTPVS As System.Windows.Forms.Button
	Public WithEvents cmdTransmit As System.Windows.Forms.Button
	Public WithEvents cboSection As System.Windows.Forms.ComboBox
	Public WithEvents txtDescription As System.Windows.Forms.TextBox
	Public WithEvents fraSection As System.Windows.Forms.GroupBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdBuildXML As System.Windows.Forms.Button
	Public WithEvents lstCompany As System.Windows.Forms.ListBox
	Public WithEvents fraCompany As System.Windows.Forms.GroupBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCISMonthlyReturn))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdSave = New System.Windows.Forms.Button()
		Me.cmdScheduleSubmission = New System.Windows.Forms.Button()
		Me.chkTestInLive = New System.Windows.Forms.CheckBox()
		Me.cmdPrint = New System.Windows.Forms.Button()
		Me.cmdVSIPS = New System.Windows.Forms.Button()
		Me.cmdTPVS = New System.Windows.Forms.Button()
		Me.cmdTransmit = New System.Windows.Forms.Button()
		Me.cboSection = New System.Windows.Forms.ComboBox()
		Me.txtDescription = New System.Windows.Forms.TextBox()
		Me.cmdClose = New System.Windows.Forms.Button()
		Me.cmdBuildXML = New System.Windows.Forms.Button()
		Me.cboMonthEnding = New System.Windows.Forms.ComboBox()
		Me.TabCIS = New System.Windows.Forms.TabControl()
		Me._TabCIS_TabPage0 = New System.Windows.Forms.TabPage()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.lvwSubContractors = New System.Windows.Forms.ListView()
		Me._TabCIS_TabPage1 = New System.Windows.Forms.TabPage()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.chkNilReturn = New System.Windows.Forms.CheckBox()
		Me.chkEmpStatus = New System.Windows.Forms.CheckBox()
		Me.chkVerification = New System.Windows.Forms.CheckBox()
		Me.chkInfoCorrect = New System.Windows.Forms.CheckBox()
		Me.chkInactivity = New System.Windows.Forms.CheckBox()
		Me.fraSection = New System.Windows.Forms.GroupBox()
		Me.fraCompany = New System.Windows.Forms.GroupBox()
		Me.lstCompany = New System.Windows.Forms.ListBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.lblTitle = New System.Windows.Forms.Label()
		Me.TabCIS.SuspendLayout()
		Me._TabCIS_TabPage0.SuspendLayout()
		Me._TabCIS_TabPage1.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.fraSection.SuspendLayout()
		Me.fraCompany.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdSave
		'
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(604, 523)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(75, 55)
		Me.cmdSave.TabIndex = 21
		Me.cmdSave.Text = "&Save"
		Me.ToolTip1.SetToolTip(Me.cmdSave, "Save all changes")
		Me.cmdSave.UseVisualStyleBackColor = False
		'
		'cmdScheduleSubmission
		'
		Me.cmdScheduleSubmission.BackColor = System.Drawing.SystemColors.Control
		Me.cmdScheduleSubmission.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdScheduleSubmission.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdScheduleSubmission.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdScheduleSubmission.Location = New System.Drawing.Point(199, 523)
		Me.cmdScheduleSubmission.Name = "cmdScheduleSubmission"
		Me.cmdScheduleSubmission.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdScheduleSubmission.Size = New System.Drawing.Size(75, 55)
		Me.cmdScheduleSubmission.TabIndex = 16
		Me.cmdScheduleSubmission.Text = "&Schedule this Submission"
		Me.ToolTip1.SetToolTip(Me.cmdScheduleSubmission, "Save this company submission for later submission")
		Me.cmdScheduleSubmission.UseVisualStyleBackColor = False
		'
		'chkTestInLive
		'
		Me.chkTestInLive.BackColor = System.Drawing.SystemColors.Control
		Me.chkTestInLive.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkTestInLive.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkTestInLive.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkTestInLive.Location = New System.Drawing.Point(103, 536)
		Me.chkTestInLive.Name = "chkTestInLive"
		Me.chkTestInLive.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkTestInLive.Size = New System.Drawing.Size(47, 29)
		Me.chkTestInLive.TabIndex = 13
		Me.chkTestInLive.Text = "Test"
		Me.ToolTip1.SetToolTip(Me.chkTestInLive, "Set Test-In-Live flag")
		Me.chkTestInLive.UseVisualStyleBackColor = False
		'
		'cmdPrint
		'
		Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPrint.Location = New System.Drawing.Point(280, 523)
		Me.cmdPrint.Name = "cmdPrint"
		Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPrint.Size = New System.Drawing.Size(75, 55)
		Me.cmdPrint.TabIndex = 17
		Me.cmdPrint.Text = "&Print"
		Me.ToolTip1.SetToolTip(Me.cmdPrint, "Print P35 Declarations and Checklist")
		Me.cmdPrint.UseVisualStyleBackColor = False
		'
		'cmdVSIPS
		'
		Me.cmdVSIPS.BackColor = System.Drawing.SystemColors.Control
		Me.cmdVSIPS.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdVSIPS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdVSIPS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdVSIPS.Location = New System.Drawing.Point(144, 528)
		Me.cmdVSIPS.Name = "cmdVSIPS"
		Me.cmdVSIPS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdVSIPS.Size = New System.Drawing.Size(60, 25)
		Me.cmdVSIPS.TabIndex = 14
		Me.cmdVSIPS.Text = "&VSIPS"
		Me.ToolTip1.SetToolTip(Me.cmdVSIPS, "Transmit XML to VSIPS")
		Me.cmdVSIPS.UseVisualStyleBackColor = False
		'
		'cmdTPVS
		'
		Me.cmdTPVS.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTPVS.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdTPVS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdTPVS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdTPVS.Location = New System.Drawing.Point(144, 553)
		Me.cmdTPVS.Name = "cmdTPVS"
		Me.cmdTPVS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdTPVS.Size = New System.Drawing.Size(60, 25)
		Me.cmdTPVS.TabIndex = 15
		Me.cmdTPVS.Text = "&TPVS"
		Me.ToolTip1.SetToolTip(Me.cmdTPVS, "Transmit XML to TPVS")
		Me.cmdTPVS.UseVisualStyleBackColor = False
		'
		'cmdTransmit
		'
		Me.cmdTransmit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTransmit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdTransmit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdTransmit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdTransmit.Location = New System.Drawing.Point(442, 522)
		Me.cmdTransmit.Name = "cmdTransmit"
		Me.cmdTransmit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdTransmit.Size = New System.Drawing.Size(75, 55)
		Me.cmdTransmit.TabIndex = 19
		Me.cmdTransmit.Text = "Transmit &Live"
		Me.ToolTip1.SetToolTip(Me.cmdTransmit, "Transmit XML")
		Me.cmdTransmit.UseVisualStyleBackColor = False
		'
		'cboSection
		'
		Me.cboSection.BackColor = System.Drawing.SystemColors.Window
		Me.cboSection.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboSection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboSection.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSection.Location = New System.Drawing.Point(8, 24)
		Me.cboSection.Name = "cboSection"
		Me.cboSection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboSection.Size = New System.Drawing.Size(65, 22)
		Me.cboSection.TabIndex = 10
		Me.ToolTip1.SetToolTip(Me.cboSection, "Select a section")
		'
		'txtDescription
		'
		Me.txtDescription.AcceptsReturn = True
		Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
		Me.txtDescription.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDescription.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDescription.Location = New System.Drawing.Point(8, 56)
		Me.txtDescription.MaxLength = 35
		Me.txtDescription.Name = "txtDescription"
		Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDescription.Size = New System.Drawing.Size(153, 20)
		Me.txtDescription.TabIndex = 11
		Me.ToolTip1.SetToolTip(Me.txtDescription, "Currently selected section description")
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.CausesValidation = False
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(523, 522)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(75, 55)
		Me.cmdClose.TabIndex = 20
		Me.cmdClose.Text = "C&lose"
		Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the form")
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'cmdBuildXML
		'
		Me.cmdBuildXML.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBuildXML.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdBuildXML.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdBuildXML.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBuildXML.Location = New System.Drawing.Point(361, 523)
		Me.cmdBuildXML.Name = "cmdBuildXML"
		Me.cmdBuildXML.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdBuildXML.Size = New System.Drawing.Size(75, 55)
		Me.cmdBuildXML.TabIndex = 18
		Me.cmdBuildXML.Text = "&Build XML"
		Me.ToolTip1.SetToolTip(Me.cmdBuildXML, "Build XML submisison file for later submission")
		Me.cmdBuildXML.UseVisualStyleBackColor = False
		'
		'cboMonthEnding
		'
		Me.cboMonthEnding.BackColor = System.Drawing.SystemColors.Window
		Me.cboMonthEnding.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboMonthEnding.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboMonthEnding.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboMonthEnding.Location = New System.Drawing.Point(16, 552)
		Me.cboMonthEnding.Name = "cboMonthEnding"
		Me.cboMonthEnding.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboMonthEnding.Size = New System.Drawing.Size(81, 22)
		Me.cboMonthEnding.TabIndex = 12
		'
		'TabCIS
		'
		Me.TabCIS.Controls.Add(Me._TabCIS_TabPage0)
		Me.TabCIS.Controls.Add(Me._TabCIS_TabPage1)
		Me.TabCIS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabCIS.ItemSize = New System.Drawing.Size(42, 18)
		Me.TabCIS.Location = New System.Drawing.Point(248, 48)
		Me.TabCIS.Name = "TabCIS"
		Me.TabCIS.SelectedIndex = 1
		Me.TabCIS.Size = New System.Drawing.Size(425, 473)
		Me.TabCIS.TabIndex = 27
		'
		'_TabCIS_TabPage0
		'
		Me._TabCIS_TabPage0.Controls.Add(Me.Label1)
		Me._TabCIS_TabPage0.Controls.Add(Me.Label2)
		Me._TabCIS_TabPage0.Controls.Add(Me.Label3)
		Me._TabCIS_TabPage0.Controls.Add(Me.Label4)
		Me._TabCIS_TabPage0.Controls.Add(Me.lvwSubContractors)
		Me._TabCIS_TabPage0.Location = New System.Drawing.Point(4, 22)
		Me._TabCIS_TabPage0.Name = "_TabCIS_TabPage0"
		Me._TabCIS_TabPage0.Size = New System.Drawing.Size(417, 447)
		Me._TabCIS_TabPage0.TabIndex = 0
		Me._TabCIS_TabPage0.Text = "Subcontractors"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(24, 40)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(97, 17)
		Me.Label1.TabIndex = 28
		Me.Label1.Text = "Subcontractor"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(144, 40)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(98, 19)
		Me.Label2.TabIndex = 29
		Me.Label2.Text = "Taxable Payments"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(248, 40)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(73, 17)
		Me.Label3.TabIndex = 30
		Me.Label3.Text = "Materials"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(328, 40)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(65, 17)
		Me.Label4.TabIndex = 31
		Me.Label4.Text = "Deductions"
		'
		'lvwSubContractors
		'
		Me.lvwSubContractors.BackColor = System.Drawing.SystemColors.Window
		Me.lvwSubContractors.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvwSubContractors.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvwSubContractors.Location = New System.Drawing.Point(8, 64)
		Me.lvwSubContractors.Name = "lvwSubContractors"
		Me.lvwSubContractors.Size = New System.Drawing.Size(401, 393)
		Me.lvwSubContractors.TabIndex = 0
		Me.lvwSubContractors.UseCompatibleStateImageBehavior = False
		'
		'_TabCIS_TabPage1
		'
		Me._TabCIS_TabPage1.Controls.Add(Me.Frame1)
		Me._TabCIS_TabPage1.Location = New System.Drawing.Point(4, 22)
		Me._TabCIS_TabPage1.Name = "_TabCIS_TabPage1"
		Me._TabCIS_TabPage1.Size = New System.Drawing.Size(417, 447)
		Me._TabCIS_TabPage1.TabIndex = 1
		Me._TabCIS_TabPage1.Text = "Declarations"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.chkNilReturn)
		Me.Frame1.Controls.Add(Me.chkEmpStatus)
		Me.Frame1.Controls.Add(Me.chkVerification)
		Me.Frame1.Controls.Add(Me.chkInfoCorrect)
		Me.Frame1.Controls.Add(Me.chkInactivity)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(16, 40)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(393, 417)
		Me.Frame1.TabIndex = 32
		Me.Frame1.TabStop = False
		'
		'chkNilReturn
		'
		Me.chkNilReturn.BackColor = System.Drawing.SystemColors.Control
		Me.chkNilReturn.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkNilReturn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkNilReturn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNilReturn.Location = New System.Drawing.Point(16, 16)
		Me.chkNilReturn.Name = "chkNilReturn"
		Me.chkNilReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkNilReturn.Size = New System.Drawing.Size(345, 49)
		Me.chkNilReturn.TabIndex = 1
		Me.chkNilReturn.Text = "Can you Confirm that no payments have been made to subcontractors in the construction industry in this period?"
		Me.chkNilReturn.UseVisualStyleBackColor = False
		'
		'chkEmpStatus
		'
		Me.chkEmpStatus.BackColor = System.Drawing.SystemColors.Control
		Me.chkEmpStatus.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkEmpStatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkEmpStatus.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkEmpStatus.Location = New System.Drawing.Point(16, 80)
		Me.chkEmpStatus.Name = "chkEmpStatus"
		Me.chkEmpStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkEmpStatus.Size = New System.Drawing.Size(337, 49)
		Me.chkEmpStatus.TabIndex = 2
		Me.chkEmpStatus.Text = "Can you confirm that the employment status of each individual included on this return has been considered and payments have not been made under contracts of employment"
		Me.chkEmpStatus.UseVisualStyleBackColor = False
		'
		'chkVerification
		'
		Me.chkVerification.BackColor = System.Drawing.SystemColors.Control
		Me.chkVerification.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkVerification.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkVerification.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkVerification.Location = New System.Drawing.Point(16, 136)
		Me.chkVerification.Name = "chkVerification"
		Me.chkVerification.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkVerification.Size = New System.Drawing.Size(345, 49)
		Me.chkVerification.TabIndex = 3
		Me.chkVerification.Text = resources.GetString("chkVerification.Text")
		Me.chkVerification.UseVisualStyleBackColor = False
		'
		'chkInfoCorrect
		'
		Me.chkInfoCorrect.BackColor = System.Drawing.SystemColors.Control
		Me.chkInfoCorrect.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkInfoCorrect.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkInfoCorrect.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkInfoCorrect.Location = New System.Drawing.Point(16, 192)
		Me.chkInfoCorrect.Name = "chkInfoCorrect"
		Me.chkInfoCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkInfoCorrect.Size = New System.Drawing.Size(337, 49)
		Me.chkInfoCorrect.TabIndex = 4
		Me.chkInfoCorrect.Text = "Can you Confirm that the information given on this return is correct and complete to the best of your knowledge?"
		Me.chkInfoCorrect.UseVisualStyleBackColor = False
		'
		'chkInactivity
		'
		Me.chkInactivity.BackColor = System.Drawing.SystemColors.Control
		Me.chkInactivity.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkInactivity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkInactivity.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkInactivity.Location = New System.Drawing.Point(16, 248)
		Me.chkInactivity.Name = "chkInactivity"
		Me.chkInactivity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkInactivity.Size = New System.Drawing.Size(353, 49)
		Me.chkInactivity.TabIndex = 5
		Me.chkInactivity.Text = "I do not anticipate paying any subcontractors in the next six months"
		Me.chkInactivity.UseVisualStyleBackColor = False
		'
		'fraSection
		'
		Me.fraSection.BackColor = System.Drawing.SystemColors.Control
		Me.fraSection.Controls.Add(Me.cboSection)
		Me.fraSection.Controls.Add(Me.txtDescription)
		Me.fraSection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraSection.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSection.Location = New System.Drawing.Point(8, 440)
		Me.fraSection.Name = "fraSection"
		Me.fraSection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSection.Size = New System.Drawing.Size(233, 81)
		Me.fraSection.TabIndex = 25
		Me.fraSection.TabStop = False
		Me.fraSection.Text = "Section"
		'
		'fraCompany
		'
		Me.fraCompany.BackColor = System.Drawing.SystemColors.Control
		Me.fraCompany.Controls.Add(Me.lstCompany)
		Me.fraCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraCompany.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCompany.Location = New System.Drawing.Point(8, 40)
		Me.fraCompany.Name = "fraCompany"
		Me.fraCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraCompany.Size = New System.Drawing.Size(233, 401)
		Me.fraCompany.TabIndex = 22
		Me.fraCompany.TabStop = False
		Me.fraCompany.Text = "Companies"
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
		Me.lstCompany.Size = New System.Drawing.Size(219, 382)
		Me.lstCompany.TabIndex = 6
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(16, 528)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(113, 17)
		Me.Label5.TabIndex = 33
		Me.Label5.Text = "Monthly Pay Period"
		'
		'lblTitle
		'
		Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitle.Location = New System.Drawing.Point(16, 8)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle.Size = New System.Drawing.Size(705, 33)
		Me.lblTitle.TabIndex = 26
		Me.lblTitle.Text = "Company Name CIS Return for month n"
		'
		'frmCISMonthlyReturn
		'
		Me.AcceptButton = Me.cmdSave
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(683, 590)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.cboMonthEnding)
		Me.Controls.Add(Me.TabCIS)
		Me.Controls.Add(Me.cmdScheduleSubmission)
		Me.Controls.Add(Me.chkTestInLive)
		Me.Controls.Add(Me.cmdPrint)
		Me.Controls.Add(Me.cmdVSIPS)
		Me.Controls.Add(Me.cmdTPVS)
		Me.Controls.Add(Me.cmdTransmit)
		Me.Controls.Add(Me.fraSection)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.cmdBuildXML)
		Me.Controls.Add(Me.fraCompany)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.lblTitle)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCISMonthlyReturn"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Select P45(1) 's for Submission"
		Me.TabCIS.ResumeLayout(False)
		Me._TabCIS_TabPage0.ResumeLayout(False)
		Me._TabCIS_TabPage1.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.fraSection.ResumeLayout(False)
		Me.fraSection.PerformLayout()
		Me.fraCompany.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
