<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystemOptions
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
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdSearch As System.Windows.Forms.Button
    Public WithEvents txtDatabase As System.Windows.Forms.TextBox
    Public WithEvents txtReportTimeDelay As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents fraNumOfCompanies As System.Windows.Forms.GroupBox
	Public cdlDatabaseFileOpen As System.Windows.Forms.OpenFileDialog
	Public WithEvents lblFormLabel As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSystemOptions))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.txtDatabase = New System.Windows.Forms.TextBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.chkWindDefPrinter = New System.Windows.Forms.CheckBox
        Me.chkUseBureauEmailMessage = New System.Windows.Forms.CheckBox
        Me.chkPasswordGlobalIRRem = New System.Windows.Forms.CheckBox
        Me.chkPasswordEmployeePayslips = New System.Windows.Forms.CheckBox
        Me.chkThreePartP45 = New System.Windows.Forms.CheckBox
        Me.txtReportTimeDelay = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.chkHourlyNetCalc = New System.Windows.Forms.CheckBox
        Me.chkDoNotAdjust = New System.Windows.Forms.CheckBox
        Me.chkAutoAdjustForStatutoryFunding = New System.Windows.Forms.CheckBox
        Me.chkAutoAllocateFunding = New System.Windows.Forms.CheckBox
        Me.chkLeaveClosed = New System.Windows.Forms.CheckBox
        Me.chkCompRef = New System.Windows.Forms.CheckBox
        Me.chkNoParallelRun = New System.Windows.Forms.CheckBox
        Me.fraNumOfCompanies = New System.Windows.Forms.GroupBox
        Me.chkCompress = New System.Windows.Forms.CheckBox
        Me.chkNoFBIDelay = New System.Windows.Forms.CheckBox
        Me.cdlDatabaseFileOpen = New System.Windows.Forms.OpenFileDialog
        Me.lblFormLabel = New System.Windows.Forms.Label
        Me.lblInfo = New System.Windows.Forms.Label
        Me.picProgress = New System.Windows.Forms.PictureBox
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPayslipPDFPayslipsFolder = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtPayslipEmailSubject = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtEP60pdf = New System.Windows.Forms.TextBox
        Me.cmdBrowseEP60 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtP60EmailSubject = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtP45EmailSubject = New System.Windows.Forms.TextBox
        Me.txtP32EmailSubject = New System.Windows.Forms.TextBox
        Me.txtEP45pdf = New System.Windows.Forms.TextBox
        Me.txtP32pdf = New System.Windows.Forms.TextBox
        Me.txtpdfReports = New System.Windows.Forms.TextBox
        Me.cmdBrowseEP45 = New System.Windows.Forms.Button
        Me.cmdBrowseP32 = New System.Windows.Forms.Button
        Me.cmdBrowsePDFReports = New System.Windows.Forms.Button
        Me.txtEPayslipPDFFilenameFormat = New System.Windows.Forms.TextBox
        Me.txtEP60PDFFilenameFormat = New System.Windows.Forms.TextBox
        Me.txtEP45PDFFilenameFormat = New System.Windows.Forms.TextBox
        Me.txtEP32PDFFilenameFormat = New System.Windows.Forms.TextBox
        Me.txtOtherReportsPDFFilenameFormat = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.lnkPDFFileFormat = New System.Windows.Forms.LinkLabel
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.fraNumOfCompanies.SuspendLayout()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(801, 501)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(81, 33)
        Me.cmdClose.TabIndex = 39
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(888, 501)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(81, 33)
        Me.cmdSave.TabIndex = 40
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdSearch
        '
        Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSearch.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSearch.Location = New System.Drawing.Point(456, 460)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearch.Size = New System.Drawing.Size(30, 20)
        Me.cmdSearch.TabIndex = 38
        Me.cmdSearch.Text = "..."
        Me.cmdSearch.UseVisualStyleBackColor = False
        '
        'txtDatabase
        '
        Me.txtDatabase.AcceptsReturn = True
        Me.txtDatabase.BackColor = System.Drawing.SystemColors.Window
        Me.txtDatabase.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDatabase.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDatabase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDatabase.Location = New System.Drawing.Point(68, 460)
        Me.txtDatabase.MaxLength = 0
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.ReadOnly = True
        Me.txtDatabase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDatabase.Size = New System.Drawing.Size(382, 20)
        Me.txtDatabase.TabIndex = 37
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.chkWindDefPrinter)
        Me.Frame1.Controls.Add(Me.chkUseBureauEmailMessage)
        Me.Frame1.Controls.Add(Me.chkPasswordGlobalIRRem)
        Me.Frame1.Controls.Add(Me.chkPasswordEmployeePayslips)
        Me.Frame1.Controls.Add(Me.chkThreePartP45)
        Me.Frame1.Controls.Add(Me.txtReportTimeDelay)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(299, 26)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(293, 174)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Reports"
        '
        'chkWindDefPrinter
        '
        Me.chkWindDefPrinter.BackColor = System.Drawing.SystemColors.Control
        Me.chkWindDefPrinter.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkWindDefPrinter.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWindDefPrinter.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWindDefPrinter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWindDefPrinter.Location = New System.Drawing.Point(6, 150)
        Me.chkWindDefPrinter.Name = "chkWindDefPrinter"
        Me.chkWindDefPrinter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWindDefPrinter.Size = New System.Drawing.Size(214, 17)
        Me.chkWindDefPrinter.TabIndex = 20
        Me.chkWindDefPrinter.Text = "Always use Windows default printer"
        Me.chkWindDefPrinter.UseVisualStyleBackColor = False
        '
        'chkUseBureauEmailMessage
        '
        Me.chkUseBureauEmailMessage.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseBureauEmailMessage.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseBureauEmailMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseBureauEmailMessage.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseBureauEmailMessage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseBureauEmailMessage.Location = New System.Drawing.Point(7, 120)
        Me.chkUseBureauEmailMessage.Name = "chkUseBureauEmailMessage"
        Me.chkUseBureauEmailMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseBureauEmailMessage.Size = New System.Drawing.Size(213, 24)
        Me.chkUseBureauEmailMessage.TabIndex = 19
        Me.chkUseBureauEmailMessage.Text = "Use Bureau Email Message"
        Me.chkUseBureauEmailMessage.UseVisualStyleBackColor = False
        '
        'chkPasswordGlobalIRRem
        '
        Me.chkPasswordGlobalIRRem.BackColor = System.Drawing.SystemColors.Control
        Me.chkPasswordGlobalIRRem.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPasswordGlobalIRRem.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPasswordGlobalIRRem.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPasswordGlobalIRRem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPasswordGlobalIRRem.Location = New System.Drawing.Point(7, 96)
        Me.chkPasswordGlobalIRRem.Name = "chkPasswordGlobalIRRem"
        Me.chkPasswordGlobalIRRem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPasswordGlobalIRRem.Size = New System.Drawing.Size(213, 24)
        Me.chkPasswordGlobalIRRem.TabIndex = 18
        Me.chkPasswordGlobalIRRem.Text = "Password P32 Report"
        Me.chkPasswordGlobalIRRem.UseVisualStyleBackColor = False
        '
        'chkPasswordEmployeePayslips
        '
        Me.chkPasswordEmployeePayslips.BackColor = System.Drawing.SystemColors.Control
        Me.chkPasswordEmployeePayslips.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPasswordEmployeePayslips.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPasswordEmployeePayslips.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPasswordEmployeePayslips.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPasswordEmployeePayslips.Location = New System.Drawing.Point(7, 73)
        Me.chkPasswordEmployeePayslips.Name = "chkPasswordEmployeePayslips"
        Me.chkPasswordEmployeePayslips.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPasswordEmployeePayslips.Size = New System.Drawing.Size(213, 24)
        Me.chkPasswordEmployeePayslips.TabIndex = 17
        Me.chkPasswordEmployeePayslips.Text = "Password Global Employee Payslips"
        Me.chkPasswordEmployeePayslips.UseVisualStyleBackColor = False
        '
        'chkThreePartP45
        '
        Me.chkThreePartP45.BackColor = System.Drawing.SystemColors.Control
        Me.chkThreePartP45.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkThreePartP45.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkThreePartP45.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkThreePartP45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkThreePartP45.Location = New System.Drawing.Point(6, 21)
        Me.chkThreePartP45.Name = "chkThreePartP45"
        Me.chkThreePartP45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkThreePartP45.Size = New System.Drawing.Size(214, 15)
        Me.chkThreePartP45.TabIndex = 15
        Me.chkThreePartP45.Text = "3-Part P45"
        Me.chkThreePartP45.UseVisualStyleBackColor = False
        '
        'txtReportTimeDelay
        '
        Me.txtReportTimeDelay.AcceptsReturn = True
        Me.txtReportTimeDelay.BackColor = System.Drawing.SystemColors.Window
        Me.txtReportTimeDelay.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReportTimeDelay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportTimeDelay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReportTimeDelay.Location = New System.Drawing.Point(129, 43)
        Me.txtReportTimeDelay.MaxLength = 2
        Me.txtReportTimeDelay.Name = "txtReportTimeDelay"
        Me.txtReportTimeDelay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReportTimeDelay.Size = New System.Drawing.Size(39, 20)
        Me.txtReportTimeDelay.TabIndex = 16
        Me.txtReportTimeDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(176, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(49, 16)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Seconds"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(121, 16)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Report Print Time Delay"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkHourlyNetCalc)
        Me.Frame2.Controls.Add(Me.chkDoNotAdjust)
        Me.Frame2.Controls.Add(Me.chkAutoAdjustForStatutoryFunding)
        Me.Frame2.Controls.Add(Me.chkAutoAllocateFunding)
        Me.Frame2.Controls.Add(Me.chkLeaveClosed)
        Me.Frame2.Controls.Add(Me.chkCompRef)
        Me.Frame2.Controls.Add(Me.chkNoParallelRun)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(18, 26)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(275, 269)
        Me.Frame2.TabIndex = 1
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Misc"
        '
        'chkHourlyNetCalc
        '
        Me.chkHourlyNetCalc.BackColor = System.Drawing.SystemColors.Control
        Me.chkHourlyNetCalc.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHourlyNetCalc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHourlyNetCalc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHourlyNetCalc.Location = New System.Drawing.Point(13, 188)
        Me.chkHourlyNetCalc.Name = "chkHourlyNetCalc"
        Me.chkHourlyNetCalc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHourlyNetCalc.Size = New System.Drawing.Size(218, 37)
        Me.chkHourlyNetCalc.TabIndex = 8
        Me.chkHourlyNetCalc.Text = "Allow Non-Salaried Net to Gross Calculations"
        Me.chkHourlyNetCalc.UseVisualStyleBackColor = False
        '
        'chkDoNotAdjust
        '
        Me.chkDoNotAdjust.BackColor = System.Drawing.SystemColors.Control
        Me.chkDoNotAdjust.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDoNotAdjust.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDoNotAdjust.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDoNotAdjust.Location = New System.Drawing.Point(13, 152)
        Me.chkDoNotAdjust.Name = "chkDoNotAdjust"
        Me.chkDoNotAdjust.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDoNotAdjust.Size = New System.Drawing.Size(218, 37)
        Me.chkDoNotAdjust.TabIndex = 7
        Me.chkDoNotAdjust.Text = "Do not adjust effective dates on employee update import"
        Me.chkDoNotAdjust.UseVisualStyleBackColor = False
        '
        'chkAutoAdjustForStatutoryFunding
        '
        Me.chkAutoAdjustForStatutoryFunding.BackColor = System.Drawing.SystemColors.Control
        Me.chkAutoAdjustForStatutoryFunding.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAutoAdjustForStatutoryFunding.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoAdjustForStatutoryFunding.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAutoAdjustForStatutoryFunding.Location = New System.Drawing.Point(13, 131)
        Me.chkAutoAdjustForStatutoryFunding.Name = "chkAutoAdjustForStatutoryFunding"
        Me.chkAutoAdjustForStatutoryFunding.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAutoAdjustForStatutoryFunding.Size = New System.Drawing.Size(218, 17)
        Me.chkAutoAdjustForStatutoryFunding.TabIndex = 6
        Me.chkAutoAdjustForStatutoryFunding.Text = "Auto-Adjust For Statutory Funding"
        Me.chkAutoAdjustForStatutoryFunding.UseVisualStyleBackColor = False
        '
        'chkAutoAllocateFunding
        '
        Me.chkAutoAllocateFunding.BackColor = System.Drawing.SystemColors.Control
        Me.chkAutoAllocateFunding.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAutoAllocateFunding.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoAllocateFunding.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAutoAllocateFunding.Location = New System.Drawing.Point(13, 108)
        Me.chkAutoAllocateFunding.Name = "chkAutoAllocateFunding"
        Me.chkAutoAllocateFunding.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAutoAllocateFunding.Size = New System.Drawing.Size(218, 17)
        Me.chkAutoAllocateFunding.TabIndex = 5
        Me.chkAutoAllocateFunding.Text = "Auto-Allocate Funding"
        Me.chkAutoAllocateFunding.UseVisualStyleBackColor = False
        '
        'chkLeaveClosed
        '
        Me.chkLeaveClosed.BackColor = System.Drawing.SystemColors.Control
        Me.chkLeaveClosed.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLeaveClosed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLeaveClosed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLeaveClosed.Location = New System.Drawing.Point(13, 38)
        Me.chkLeaveClosed.Name = "chkLeaveClosed"
        Me.chkLeaveClosed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLeaveClosed.Size = New System.Drawing.Size(205, 44)
        Me.chkLeaveClosed.TabIndex = 2
        Me.chkLeaveClosed.Text = "Leave closed at previous period when back-processing"
        Me.chkLeaveClosed.UseVisualStyleBackColor = False
        '
        'chkCompRef
        '
        Me.chkCompRef.BackColor = System.Drawing.SystemColors.Control
        Me.chkCompRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCompRef.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCompRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCompRef.Location = New System.Drawing.Point(13, 81)
        Me.chkCompRef.Name = "chkCompRef"
        Me.chkCompRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCompRef.Size = New System.Drawing.Size(218, 17)
        Me.chkCompRef.TabIndex = 3
        Me.chkCompRef.Text = "Order Company by Company Ref"
        Me.chkCompRef.UseVisualStyleBackColor = False
        '
        'chkNoParallelRun
        '
        Me.chkNoParallelRun.BackColor = System.Drawing.SystemColors.Control
        Me.chkNoParallelRun.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNoParallelRun.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNoParallelRun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNoParallelRun.Location = New System.Drawing.Point(14, 19)
        Me.chkNoParallelRun.Name = "chkNoParallelRun"
        Me.chkNoParallelRun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNoParallelRun.Size = New System.Drawing.Size(204, 17)
        Me.chkNoParallelRun.TabIndex = 1
        Me.chkNoParallelRun.Text = "No Parallel Run"
        Me.chkNoParallelRun.UseVisualStyleBackColor = False
        '
        'fraNumOfCompanies
        '
        Me.fraNumOfCompanies.BackColor = System.Drawing.SystemColors.Control
        Me.fraNumOfCompanies.Controls.Add(Me.chkCompress)
        Me.fraNumOfCompanies.Controls.Add(Me.chkNoFBIDelay)
        Me.fraNumOfCompanies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraNumOfCompanies.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNumOfCompanies.Location = New System.Drawing.Point(598, 26)
        Me.fraNumOfCompanies.Name = "fraNumOfCompanies"
        Me.fraNumOfCompanies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNumOfCompanies.Size = New System.Drawing.Size(284, 111)
        Me.fraNumOfCompanies.TabIndex = 3
        Me.fraNumOfCompanies.TabStop = False
        Me.fraNumOfCompanies.Text = "RTI"
        '
        'chkCompress
        '
        Me.chkCompress.BackColor = System.Drawing.SystemColors.Control
        Me.chkCompress.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCompress.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCompress.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCompress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCompress.Location = New System.Drawing.Point(11, 75)
        Me.chkCompress.Name = "chkCompress"
        Me.chkCompress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCompress.Size = New System.Drawing.Size(214, 20)
        Me.chkCompress.TabIndex = 22
        Me.chkCompress.Text = "Compress RTI submissions"
        Me.chkCompress.UseVisualStyleBackColor = False
        '
        'chkNoFBIDelay
        '
        Me.chkNoFBIDelay.BackColor = System.Drawing.SystemColors.Control
        Me.chkNoFBIDelay.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNoFBIDelay.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNoFBIDelay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNoFBIDelay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNoFBIDelay.Location = New System.Drawing.Point(11, 37)
        Me.chkNoFBIDelay.Name = "chkNoFBIDelay"
        Me.chkNoFBIDelay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNoFBIDelay.Size = New System.Drawing.Size(214, 33)
        Me.chkNoFBIDelay.TabIndex = 20
        Me.chkNoFBIDelay.Text = "No delay on FBI scheduled submissions"
        Me.chkNoFBIDelay.UseVisualStyleBackColor = False
        '
        'cdlDatabaseFileOpen
        '
        Me.cdlDatabaseFileOpen.FileName = "0"
        '
        'lblFormLabel
        '
        Me.lblFormLabel.BackColor = System.Drawing.SystemColors.Control
        Me.lblFormLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormLabel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.Location = New System.Drawing.Point(10, 460)
        Me.lblFormLabel.Name = "lblFormLabel"
        Me.lblFormLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormLabel.Size = New System.Drawing.Size(60, 17)
        Me.lblFormLabel.TabIndex = 20
        Me.lblFormLabel.Text = "Database "
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(12, 246)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(0, 14)
        Me.lblInfo.TabIndex = 22
        '
        'picProgress
        '
        Me.picProgress.Image = CType(resources.GetObject("picProgress.Image"), System.Drawing.Image)
        Me.picProgress.Location = New System.Drawing.Point(68, 486)
        Me.picProgress.Name = "picProgress"
        Me.picProgress.Size = New System.Drawing.Size(337, 25)
        Me.picProgress.TabIndex = 23
        Me.picProgress.TabStop = False
        Me.picProgress.Visible = False
        '
        'cmdBrowse
        '
        Me.cmdBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowse.Location = New System.Drawing.Point(457, 338)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowse.Size = New System.Drawing.Size(30, 20)
        Me.cmdBrowse.TabIndex = 25
        Me.cmdBrowse.Text = "..."
        Me.cmdBrowse.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(196, 319)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(149, 16)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Folder for saved PDF"
        '
        'txtPayslipPDFPayslipsFolder
        '
        Me.txtPayslipPDFPayslipsFolder.Location = New System.Drawing.Point(199, 338)
        Me.txtPayslipPDFPayslipsFolder.MaxLength = 100
        Me.txtPayslipPDFPayslipsFolder.Name = "txtPayslipPDFPayslipsFolder"
        Me.txtPayslipPDFPayslipsFolder.Size = New System.Drawing.Size(252, 20)
        Me.txtPayslipPDFPayslipsFolder.TabIndex = 24
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(65, 319)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(116, 16)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Email subject"
        '
        'txtPayslipEmailSubject
        '
        Me.txtPayslipEmailSubject.Location = New System.Drawing.Point(68, 338)
        Me.txtPayslipEmailSubject.MaxLength = 100
        Me.txtPayslipEmailSubject.Name = "txtPayslipEmailSubject"
        Me.txtPayslipEmailSubject.Size = New System.Drawing.Size(125, 20)
        Me.txtPayslipEmailSubject.TabIndex = 23
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(10, 364)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(41, 17)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "eP60"
        '
        'txtEP60pdf
        '
        Me.txtEP60pdf.Location = New System.Drawing.Point(199, 361)
        Me.txtEP60pdf.MaxLength = 100
        Me.txtEP60pdf.Name = "txtEP60pdf"
        Me.txtEP60pdf.Size = New System.Drawing.Size(252, 20)
        Me.txtEP60pdf.TabIndex = 27
        '
        'cmdBrowseEP60
        '
        Me.cmdBrowseEP60.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBrowseEP60.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowseEP60.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowseEP60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowseEP60.Location = New System.Drawing.Point(457, 361)
        Me.cmdBrowseEP60.Name = "cmdBrowseEP60"
        Me.cmdBrowseEP60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowseEP60.Size = New System.Drawing.Size(30, 20)
        Me.cmdBrowseEP60.TabIndex = 28
        Me.cmdBrowseEP60.Text = "..."
        Me.cmdBrowseEP60.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 338)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(52, 19)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Payslip"
        '
        'txtP60EmailSubject
        '
        Me.txtP60EmailSubject.Location = New System.Drawing.Point(68, 361)
        Me.txtP60EmailSubject.MaxLength = 100
        Me.txtP60EmailSubject.Name = "txtP60EmailSubject"
        Me.txtP60EmailSubject.Size = New System.Drawing.Size(125, 20)
        Me.txtP60EmailSubject.TabIndex = 26
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 388)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(41, 17)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "eP45"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(10, 411)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(41, 17)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "P32"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(10, 437)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(86, 14)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "PDF reports"
        '
        'txtP45EmailSubject
        '
        Me.txtP45EmailSubject.Location = New System.Drawing.Point(68, 385)
        Me.txtP45EmailSubject.MaxLength = 100
        Me.txtP45EmailSubject.Name = "txtP45EmailSubject"
        Me.txtP45EmailSubject.Size = New System.Drawing.Size(125, 20)
        Me.txtP45EmailSubject.TabIndex = 29
        '
        'txtP32EmailSubject
        '
        Me.txtP32EmailSubject.Location = New System.Drawing.Point(68, 410)
        Me.txtP32EmailSubject.MaxLength = 100
        Me.txtP32EmailSubject.Name = "txtP32EmailSubject"
        Me.txtP32EmailSubject.Size = New System.Drawing.Size(125, 20)
        Me.txtP32EmailSubject.TabIndex = 32
        '
        'txtEP45pdf
        '
        Me.txtEP45pdf.Location = New System.Drawing.Point(199, 385)
        Me.txtEP45pdf.MaxLength = 100
        Me.txtEP45pdf.Name = "txtEP45pdf"
        Me.txtEP45pdf.Size = New System.Drawing.Size(252, 20)
        Me.txtEP45pdf.TabIndex = 30
        '
        'txtP32pdf
        '
        Me.txtP32pdf.Location = New System.Drawing.Point(199, 410)
        Me.txtP32pdf.MaxLength = 100
        Me.txtP32pdf.Name = "txtP32pdf"
        Me.txtP32pdf.Size = New System.Drawing.Size(252, 20)
        Me.txtP32pdf.TabIndex = 33
        '
        'txtpdfReports
        '
        Me.txtpdfReports.Location = New System.Drawing.Point(199, 434)
        Me.txtpdfReports.MaxLength = 100
        Me.txtpdfReports.Name = "txtpdfReports"
        Me.txtpdfReports.Size = New System.Drawing.Size(252, 20)
        Me.txtpdfReports.TabIndex = 35
        '
        'cmdBrowseEP45
        '
        Me.cmdBrowseEP45.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBrowseEP45.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowseEP45.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowseEP45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowseEP45.Location = New System.Drawing.Point(457, 384)
        Me.cmdBrowseEP45.Name = "cmdBrowseEP45"
        Me.cmdBrowseEP45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowseEP45.Size = New System.Drawing.Size(30, 20)
        Me.cmdBrowseEP45.TabIndex = 31
        Me.cmdBrowseEP45.Text = "..."
        Me.cmdBrowseEP45.UseVisualStyleBackColor = False
        '
        'cmdBrowseP32
        '
        Me.cmdBrowseP32.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBrowseP32.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowseP32.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowseP32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowseP32.Location = New System.Drawing.Point(457, 409)
        Me.cmdBrowseP32.Name = "cmdBrowseP32"
        Me.cmdBrowseP32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowseP32.Size = New System.Drawing.Size(30, 20)
        Me.cmdBrowseP32.TabIndex = 34
        Me.cmdBrowseP32.Text = "..."
        Me.cmdBrowseP32.UseVisualStyleBackColor = False
        '
        'cmdBrowsePDFReports
        '
        Me.cmdBrowsePDFReports.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBrowsePDFReports.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowsePDFReports.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowsePDFReports.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowsePDFReports.Location = New System.Drawing.Point(457, 433)
        Me.cmdBrowsePDFReports.Name = "cmdBrowsePDFReports"
        Me.cmdBrowsePDFReports.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowsePDFReports.Size = New System.Drawing.Size(30, 20)
        Me.cmdBrowsePDFReports.TabIndex = 36
        Me.cmdBrowsePDFReports.Text = "..."
        Me.cmdBrowsePDFReports.UseVisualStyleBackColor = False
        '
        'txtEPayslipPDFFilenameFormat
        '
        Me.txtEPayslipPDFFilenameFormat.Location = New System.Drawing.Point(493, 338)
        Me.txtEPayslipPDFFilenameFormat.MaxLength = 255
        Me.txtEPayslipPDFFilenameFormat.Name = "txtEPayslipPDFFilenameFormat"
        Me.txtEPayslipPDFFilenameFormat.Size = New System.Drawing.Size(447, 20)
        Me.txtEPayslipPDFFilenameFormat.TabIndex = 42
        '
        'txtEP60PDFFilenameFormat
        '
        Me.txtEP60PDFFilenameFormat.Location = New System.Drawing.Point(493, 361)
        Me.txtEP60PDFFilenameFormat.MaxLength = 255
        Me.txtEP60PDFFilenameFormat.Name = "txtEP60PDFFilenameFormat"
        Me.txtEP60PDFFilenameFormat.Size = New System.Drawing.Size(447, 20)
        Me.txtEP60PDFFilenameFormat.TabIndex = 43
        '
        'txtEP45PDFFilenameFormat
        '
        Me.txtEP45PDFFilenameFormat.Location = New System.Drawing.Point(493, 385)
        Me.txtEP45PDFFilenameFormat.MaxLength = 255
        Me.txtEP45PDFFilenameFormat.Name = "txtEP45PDFFilenameFormat"
        Me.txtEP45PDFFilenameFormat.Size = New System.Drawing.Size(447, 20)
        Me.txtEP45PDFFilenameFormat.TabIndex = 44
        '
        'txtEP32PDFFilenameFormat
        '
        Me.txtEP32PDFFilenameFormat.Location = New System.Drawing.Point(493, 410)
        Me.txtEP32PDFFilenameFormat.MaxLength = 255
        Me.txtEP32PDFFilenameFormat.Name = "txtEP32PDFFilenameFormat"
        Me.txtEP32PDFFilenameFormat.Size = New System.Drawing.Size(447, 20)
        Me.txtEP32PDFFilenameFormat.TabIndex = 45
        '
        'txtOtherReportsPDFFilenameFormat
        '
        Me.txtOtherReportsPDFFilenameFormat.Location = New System.Drawing.Point(492, 434)
        Me.txtOtherReportsPDFFilenameFormat.MaxLength = 255
        Me.txtOtherReportsPDFFilenameFormat.Name = "txtOtherReportsPDFFilenameFormat"
        Me.txtOtherReportsPDFFilenameFormat.Size = New System.Drawing.Size(447, 20)
        Me.txtOtherReportsPDFFilenameFormat.TabIndex = 46
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(944, 335)
        Me.TextBox1.MaxLength = 255
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(25, 20)
        Me.TextBox1.TabIndex = 47
        Me.TextBox1.Text = ".pdf"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(944, 361)
        Me.TextBox2.MaxLength = 255
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(25, 20)
        Me.TextBox2.TabIndex = 48
        Me.TextBox2.Text = ".pdf"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(944, 385)
        Me.TextBox3.MaxLength = 255
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(25, 20)
        Me.TextBox3.TabIndex = 49
        Me.TextBox3.Text = ".pdf"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(944, 408)
        Me.TextBox4.MaxLength = 255
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(25, 20)
        Me.TextBox4.TabIndex = 50
        Me.TextBox4.Text = ".pdf"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(944, 434)
        Me.TextBox5.MaxLength = 255
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(25, 20)
        Me.TextBox5.TabIndex = 51
        Me.TextBox5.Text = ".pdf"
        '
        'lnkPDFFileFormat
        '
        Me.lnkPDFFileFormat.AutoSize = True
        Me.lnkPDFFileFormat.Location = New System.Drawing.Point(493, 319)
        Me.lnkPDFFileFormat.Name = "lnkPDFFileFormat"
        Me.lnkPDFFileFormat.Size = New System.Drawing.Size(282, 14)
        Me.lnkPDFFileFormat.TabIndex = 1470
        Me.lnkPDFFileFormat.TabStop = True
        Me.lnkPDFFileFormat.Text = "PDF File name format for Automated Reports and Emailing"
        '
        'frmSystemOptions
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(982, 544)
        Me.Controls.Add(Me.lnkPDFFileFormat)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.txtOtherReportsPDFFilenameFormat)
        Me.Controls.Add(Me.txtEP32PDFFilenameFormat)
        Me.Controls.Add(Me.txtEP45PDFFilenameFormat)
        Me.Controls.Add(Me.txtEP60PDFFilenameFormat)
        Me.Controls.Add(Me.txtEPayslipPDFFilenameFormat)
        Me.Controls.Add(Me.cmdBrowsePDFReports)
        Me.Controls.Add(Me.cmdBrowseP32)
        Me.Controls.Add(Me.cmdBrowseEP45)
        Me.Controls.Add(Me.txtpdfReports)
        Me.Controls.Add(Me.txtP32pdf)
        Me.Controls.Add(Me.txtEP45pdf)
        Me.Controls.Add(Me.txtP32EmailSubject)
        Me.Controls.Add(Me.txtP45EmailSubject)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtP60EmailSubject)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtEP60pdf)
        Me.Controls.Add(Me.cmdBrowseEP60)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtPayslipEmailSubject)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtPayslipPDFPayslipsFolder)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.picProgress)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.txtDatabase)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.fraNumOfCompanies)
        Me.Controls.Add(Me.lblFormLabel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSystemOptions"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "System Options"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.fraNumOfCompanies.ResumeLayout(False)
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents chkThreePartP45 As System.Windows.Forms.CheckBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents picProgress As System.Windows.Forms.PictureBox
    Public WithEvents chkNoParallelRun As System.Windows.Forms.CheckBox
    Public WithEvents cmdBrowse As System.Windows.Forms.Button
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPayslipPDFPayslipsFolder As System.Windows.Forms.TextBox
    Public WithEvents chkCompRef As System.Windows.Forms.CheckBox
    Public WithEvents chkLeaveClosed As System.Windows.Forms.CheckBox
    Public WithEvents chkNoFBIDelay As System.Windows.Forms.CheckBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPayslipEmailSubject As System.Windows.Forms.TextBox
    Public WithEvents chkPasswordEmployeePayslips As System.Windows.Forms.CheckBox
    Public WithEvents chkCompress As System.Windows.Forms.CheckBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEP60pdf As System.Windows.Forms.TextBox
    Public WithEvents cmdBrowseEP60 As System.Windows.Forms.Button
    Public WithEvents chkAutoAllocateFunding As System.Windows.Forms.CheckBox
    Public WithEvents chkAutoAdjustForStatutoryFunding As System.Windows.Forms.CheckBox
    Public WithEvents chkDoNotAdjust As System.Windows.Forms.CheckBox
    Public WithEvents chkHourlyNetCalc As System.Windows.Forms.CheckBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtP60EmailSubject As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtP45EmailSubject As System.Windows.Forms.TextBox
    Friend WithEvents txtP32EmailSubject As System.Windows.Forms.TextBox
    Friend WithEvents txtEP45pdf As System.Windows.Forms.TextBox
    Friend WithEvents txtP32pdf As System.Windows.Forms.TextBox
    Friend WithEvents txtpdfReports As System.Windows.Forms.TextBox
    Public WithEvents cmdBrowseEP45 As System.Windows.Forms.Button
    Public WithEvents cmdBrowseP32 As System.Windows.Forms.Button
    Public WithEvents cmdBrowsePDFReports As System.Windows.Forms.Button
    Public WithEvents chkPasswordGlobalIRRem As System.Windows.Forms.CheckBox
    Public WithEvents chkUseBureauEmailMessage As System.Windows.Forms.CheckBox
    Friend WithEvents txtEPayslipPDFFilenameFormat As System.Windows.Forms.TextBox
    Public WithEvents chkWindDefPrinter As System.Windows.Forms.CheckBox
    Friend WithEvents txtEP60PDFFilenameFormat As System.Windows.Forms.TextBox
    Friend WithEvents txtEP45PDFFilenameFormat As System.Windows.Forms.TextBox
    Friend WithEvents txtEP32PDFFilenameFormat As System.Windows.Forms.TextBox
    Friend WithEvents txtOtherReportsPDFFilenameFormat As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents lnkPDFFileFormat As System.Windows.Forms.LinkLabel
#End Region
End Class
