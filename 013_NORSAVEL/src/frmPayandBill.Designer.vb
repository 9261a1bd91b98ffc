<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPayandBill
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
	Public WithEvents cmdUndo As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdAddNew As System.Windows.Forms.Button
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents txtPurchaseOrderNumber As System.Windows.Forms.TextBox
	Public WithEvents txtAddress4 As System.Windows.Forms.TextBox
	Public WithEvents txtSpecialTerms As System.Windows.Forms.TextBox
	Public WithEvents txtClientNumber As System.Windows.Forms.TextBox
	Public WithEvents txtPostCode As System.Windows.Forms.TextBox
	Public WithEvents txtAddress3 As System.Windows.Forms.TextBox
	Public WithEvents txtAddress2 As System.Windows.Forms.TextBox
	Public WithEvents txtAddress1 As System.Windows.Forms.TextBox
	Public WithEvents txtCompanyName As System.Windows.Forms.TextBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents fraGeneral As System.Windows.Forms.GroupBox
	Public WithEvents _tabPayandBill_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents txtRate As System.Windows.Forms.TextBox
	Public WithEvents txtBillingRateCode As System.Windows.Forms.TextBox
	Public WithEvents cmdAddNewRate As System.Windows.Forms.Button
	Public WithEvents cmdDeleteRate As System.Windows.Forms.Button
	Public WithEvents cmdSaveRate As System.Windows.Forms.Button
	Public WithEvents cmdUndoRate As System.Windows.Forms.Button
	Public WithEvents _lvwBillingRates_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwBillingRates_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public WithEvents lvwBillingRates As System.Windows.Forms.ListView
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents fraBillingRates As System.Windows.Forms.GroupBox
	Public WithEvents _tabPayandBill_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents tabPayandBill As System.Windows.Forms.TabControl
	Public WithEvents lstCustomer As System.Windows.Forms.ListBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdUndo = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdAddNew = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.tabPayandBill = New System.Windows.Forms.TabControl
        Me._tabPayandBill_TabPage0 = New System.Windows.Forms.TabPage
        Me.fraGeneral = New System.Windows.Forms.GroupBox
        Me.txtPurchaseOrderNumber = New System.Windows.Forms.TextBox
        Me.txtAddress4 = New System.Windows.Forms.TextBox
        Me.txtSpecialTerms = New System.Windows.Forms.TextBox
        Me.txtClientNumber = New System.Windows.Forms.TextBox
        Me.txtPostCode = New System.Windows.Forms.TextBox
        Me.txtAddress3 = New System.Windows.Forms.TextBox
        Me.txtAddress2 = New System.Windows.Forms.TextBox
        Me.txtAddress1 = New System.Windows.Forms.TextBox
        Me.txtCompanyName = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._tabPayandBill_TabPage1 = New System.Windows.Forms.TabPage
        Me.fraBillingRates = New System.Windows.Forms.GroupBox
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.txtBillingRateCode = New System.Windows.Forms.TextBox
        Me.cmdAddNewRate = New System.Windows.Forms.Button
        Me.cmdDeleteRate = New System.Windows.Forms.Button
        Me.cmdSaveRate = New System.Windows.Forms.Button
        Me.cmdUndoRate = New System.Windows.Forms.Button
        Me.lvwBillingRates = New System.Windows.Forms.ListView
        Me._lvwBillingRates_ColumnHeader_1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me._lvwBillingRates_ColumnHeader_2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lstCustomer = New System.Windows.Forms.ListBox
        Me.tabPayandBill.SuspendLayout()
        Me._tabPayandBill_TabPage0.SuspendLayout()
        Me.fraGeneral.SuspendLayout()
        Me._tabPayandBill_TabPage1.SuspendLayout()
        Me.fraBillingRates.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdUndo
        '
        Me.cmdUndo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUndo.CausesValidation = False
        Me.cmdUndo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUndo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUndo.Location = New System.Drawing.Point(441, 386)
        Me.cmdUndo.Name = "cmdUndo"
        Me.cmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUndo.Size = New System.Drawing.Size(60, 45)
        Me.cmdUndo.TabIndex = 19
        Me.cmdUndo.Text = "&Undo"
        Me.ToolTip1.SetToolTip(Me.cmdUndo, "Undo all changes since the last save")
        Me.cmdUndo.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(573, 386)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(60, 45)
        Me.cmdSave.TabIndex = 21
        Me.cmdSave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save all changes")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdAddNew
        '
        Me.cmdAddNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddNew.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddNew.Location = New System.Drawing.Point(309, 386)
        Me.cmdAddNew.Name = "cmdAddNew"
        Me.cmdAddNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddNew.Size = New System.Drawing.Size(60, 45)
        Me.cmdAddNew.TabIndex = 17
        Me.cmdAddNew.Text = "Add &New"
        Me.ToolTip1.SetToolTip(Me.cmdAddNew, "Add a new company record")
        Me.cmdAddNew.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.CausesValidation = False
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Enabled = False
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(375, 386)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(60, 45)
        Me.cmdDelete.TabIndex = 18
        Me.cmdDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.cmdDelete, "Delete a company and all its related employee and pay records")
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.CausesValidation = False
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(507, 386)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(60, 45)
        Me.cmdClose.TabIndex = 20
        Me.cmdClose.Text = "C&lose"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the form")
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'tabPayandBill
        '
        Me.tabPayandBill.Controls.Add(Me._tabPayandBill_TabPage0)
        Me.tabPayandBill.Controls.Add(Me._tabPayandBill_TabPage1)
        Me.tabPayandBill.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPayandBill.ItemSize = New System.Drawing.Size(42, 18)
        Me.tabPayandBill.Location = New System.Drawing.Point(212, 8)
        Me.tabPayandBill.Name = "tabPayandBill"
        Me.tabPayandBill.SelectedIndex = 1
        Me.tabPayandBill.Size = New System.Drawing.Size(425, 372)
        Me.tabPayandBill.TabIndex = 22
        '
        '_tabPayandBill_TabPage0
        '
        Me._tabPayandBill_TabPage0.Controls.Add(Me.fraGeneral)
        Me._tabPayandBill_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._tabPayandBill_TabPage0.Name = "_tabPayandBill_TabPage0"
        Me._tabPayandBill_TabPage0.Size = New System.Drawing.Size(417, 346)
        Me._tabPayandBill_TabPage0.TabIndex = 0
        Me._tabPayandBill_TabPage0.Text = "General"
        '
        'fraGeneral
        '
        Me.fraGeneral.BackColor = System.Drawing.SystemColors.Control
        Me.fraGeneral.Controls.Add(Me.txtPurchaseOrderNumber)
        Me.fraGeneral.Controls.Add(Me.txtAddress4)
        Me.fraGeneral.Controls.Add(Me.txtSpecialTerms)
        Me.fraGeneral.Controls.Add(Me.txtClientNumber)
        Me.fraGeneral.Controls.Add(Me.txtPostCode)
        Me.fraGeneral.Controls.Add(Me.txtAddress3)
        Me.fraGeneral.Controls.Add(Me.txtAddress2)
        Me.fraGeneral.Controls.Add(Me.txtAddress1)
        Me.fraGeneral.Controls.Add(Me.txtCompanyName)
        Me.fraGeneral.Controls.Add(Me.Label8)
        Me.fraGeneral.Controls.Add(Me.Label5)
        Me.fraGeneral.Controls.Add(Me.Label4)
        Me.fraGeneral.Controls.Add(Me.Label3)
        Me.fraGeneral.Controls.Add(Me.Label2)
        Me.fraGeneral.Controls.Add(Me.Label1)
        Me.fraGeneral.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraGeneral.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraGeneral.Location = New System.Drawing.Point(8, 24)
        Me.fraGeneral.Name = "fraGeneral"
        Me.fraGeneral.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraGeneral.Size = New System.Drawing.Size(405, 309)
        Me.fraGeneral.TabIndex = 23
        Me.fraGeneral.TabStop = False
        '
        'txtPurchaseOrderNumber
        '
        Me.txtPurchaseOrderNumber.AcceptsReturn = True
        Me.txtPurchaseOrderNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtPurchaseOrderNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPurchaseOrderNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPurchaseOrderNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPurchaseOrderNumber.Location = New System.Drawing.Point(12, 236)
        Me.txtPurchaseOrderNumber.MaxLength = 0
        Me.txtPurchaseOrderNumber.Name = "txtPurchaseOrderNumber"
        Me.txtPurchaseOrderNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPurchaseOrderNumber.Size = New System.Drawing.Size(373, 20)
        Me.txtPurchaseOrderNumber.TabIndex = 8
        '
        'txtAddress4
        '
        Me.txtAddress4.AcceptsReturn = True
        Me.txtAddress4.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddress4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddress4.Location = New System.Drawing.Point(12, 148)
        Me.txtAddress4.MaxLength = 0
        Me.txtAddress4.Name = "txtAddress4"
        Me.txtAddress4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddress4.Size = New System.Drawing.Size(373, 20)
        Me.txtAddress4.TabIndex = 5
        '
        'txtSpecialTerms
        '
        Me.txtSpecialTerms.AcceptsReturn = True
        Me.txtSpecialTerms.BackColor = System.Drawing.SystemColors.Window
        Me.txtSpecialTerms.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSpecialTerms.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpecialTerms.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSpecialTerms.Location = New System.Drawing.Point(12, 276)
        Me.txtSpecialTerms.MaxLength = 0
        Me.txtSpecialTerms.Name = "txtSpecialTerms"
        Me.txtSpecialTerms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSpecialTerms.Size = New System.Drawing.Size(373, 20)
        Me.txtSpecialTerms.TabIndex = 9
        '
        'txtClientNumber
        '
        Me.txtClientNumber.AcceptsReturn = True
        Me.txtClientNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtClientNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtClientNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClientNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtClientNumber.Location = New System.Drawing.Point(188, 192)
        Me.txtClientNumber.MaxLength = 6
        Me.txtClientNumber.Name = "txtClientNumber"
        Me.txtClientNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtClientNumber.Size = New System.Drawing.Size(197, 20)
        Me.txtClientNumber.TabIndex = 7
        '
        'txtPostCode
        '
        Me.txtPostCode.AcceptsReturn = True
        Me.txtPostCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtPostCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPostCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPostCode.Location = New System.Drawing.Point(12, 192)
        Me.txtPostCode.MaxLength = 0
        Me.txtPostCode.Name = "txtPostCode"
        Me.txtPostCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPostCode.Size = New System.Drawing.Size(129, 20)
        Me.txtPostCode.TabIndex = 6
        '
        'txtAddress3
        '
        Me.txtAddress3.AcceptsReturn = True
        Me.txtAddress3.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddress3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddress3.Location = New System.Drawing.Point(12, 124)
        Me.txtAddress3.MaxLength = 0
        Me.txtAddress3.Name = "txtAddress3"
        Me.txtAddress3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddress3.Size = New System.Drawing.Size(373, 20)
        Me.txtAddress3.TabIndex = 4
        '
        'txtAddress2
        '
        Me.txtAddress2.AcceptsReturn = True
        Me.txtAddress2.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddress2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddress2.Location = New System.Drawing.Point(12, 100)
        Me.txtAddress2.MaxLength = 0
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddress2.Size = New System.Drawing.Size(373, 20)
        Me.txtAddress2.TabIndex = 3
        '
        'txtAddress1
        '
        Me.txtAddress1.AcceptsReturn = True
        Me.txtAddress1.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddress1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddress1.Location = New System.Drawing.Point(12, 76)
        Me.txtAddress1.MaxLength = 0
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddress1.Size = New System.Drawing.Size(373, 20)
        Me.txtAddress1.TabIndex = 2
        '
        'txtCompanyName
        '
        Me.txtCompanyName.AcceptsReturn = True
        Me.txtCompanyName.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompanyName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompanyName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompanyName.Location = New System.Drawing.Point(12, 32)
        Me.txtCompanyName.MaxLength = 0
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompanyName.Size = New System.Drawing.Size(373, 20)
        Me.txtCompanyName.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(12, 220)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(125, 21)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "Purchase Order Number"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(12, 260)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(101, 21)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Special Terms"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(188, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(101, 21)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Client Number"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 176)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(101, 21)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Post Code"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(101, 21)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Company Address"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(101, 21)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Company Name"
        '
        '_tabPayandBill_TabPage1
        '
        Me._tabPayandBill_TabPage1.Controls.Add(Me.fraBillingRates)
        Me._tabPayandBill_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._tabPayandBill_TabPage1.Name = "_tabPayandBill_TabPage1"
        Me._tabPayandBill_TabPage1.Size = New System.Drawing.Size(417, 346)
        Me._tabPayandBill_TabPage1.TabIndex = 1
        Me._tabPayandBill_TabPage1.Text = "Billing Rates"
        '
        'fraBillingRates
        '
        Me.fraBillingRates.BackColor = System.Drawing.SystemColors.Control
        Me.fraBillingRates.Controls.Add(Me.txtRate)
        Me.fraBillingRates.Controls.Add(Me.txtBillingRateCode)
        Me.fraBillingRates.Controls.Add(Me.cmdAddNewRate)
        Me.fraBillingRates.Controls.Add(Me.cmdDeleteRate)
        Me.fraBillingRates.Controls.Add(Me.cmdSaveRate)
        Me.fraBillingRates.Controls.Add(Me.cmdUndoRate)
        Me.fraBillingRates.Controls.Add(Me.lvwBillingRates)
        Me.fraBillingRates.Controls.Add(Me.Label7)
        Me.fraBillingRates.Controls.Add(Me.Label6)
        Me.fraBillingRates.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBillingRates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBillingRates.Location = New System.Drawing.Point(8, 15)
        Me.fraBillingRates.Name = "fraBillingRates"
        Me.fraBillingRates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBillingRates.Size = New System.Drawing.Size(409, 317)
        Me.fraBillingRates.TabIndex = 24
        Me.fraBillingRates.TabStop = False
        '
        'txtRate
        '
        Me.txtRate.AcceptsReturn = True
        Me.txtRate.BackColor = System.Drawing.SystemColors.Window
        Me.txtRate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRate.Location = New System.Drawing.Point(236, 232)
        Me.txtRate.MaxLength = 0
        Me.txtRate.Name = "txtRate"
        Me.txtRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRate.Size = New System.Drawing.Size(129, 20)
        Me.txtRate.TabIndex = 12
        '
        'txtBillingRateCode
        '
        Me.txtBillingRateCode.AcceptsReturn = True
        Me.txtBillingRateCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtBillingRateCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBillingRateCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillingRateCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillingRateCode.Location = New System.Drawing.Point(8, 232)
        Me.txtBillingRateCode.MaxLength = 6
        Me.txtBillingRateCode.Name = "txtBillingRateCode"
        Me.txtBillingRateCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillingRateCode.Size = New System.Drawing.Size(193, 20)
        Me.txtBillingRateCode.TabIndex = 11
        '
        'cmdAddNewRate
        '
        Me.cmdAddNewRate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddNewRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddNewRate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddNewRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddNewRate.Location = New System.Drawing.Point(124, 268)
        Me.cmdAddNewRate.Name = "cmdAddNewRate"
        Me.cmdAddNewRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddNewRate.Size = New System.Drawing.Size(65, 40)
        Me.cmdAddNewRate.TabIndex = 13
        Me.cmdAddNewRate.Text = "Add New Rate"
        Me.cmdAddNewRate.UseVisualStyleBackColor = False
        '
        'cmdDeleteRate
        '
        Me.cmdDeleteRate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteRate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeleteRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteRate.Location = New System.Drawing.Point(196, 268)
        Me.cmdDeleteRate.Name = "cmdDeleteRate"
        Me.cmdDeleteRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteRate.Size = New System.Drawing.Size(65, 40)
        Me.cmdDeleteRate.TabIndex = 14
        Me.cmdDeleteRate.Text = "Delete Rate"
        Me.cmdDeleteRate.UseVisualStyleBackColor = False
        '
        'cmdSaveRate
        '
        Me.cmdSaveRate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveRate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveRate.Location = New System.Drawing.Point(338, 268)
        Me.cmdSaveRate.Name = "cmdSaveRate"
        Me.cmdSaveRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveRate.Size = New System.Drawing.Size(65, 40)
        Me.cmdSaveRate.TabIndex = 16
        Me.cmdSaveRate.Text = "Save Rate"
        Me.cmdSaveRate.UseVisualStyleBackColor = False
        '
        'cmdUndoRate
        '
        Me.cmdUndoRate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUndoRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUndoRate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUndoRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUndoRate.Location = New System.Drawing.Point(268, 268)
        Me.cmdUndoRate.Name = "cmdUndoRate"
        Me.cmdUndoRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUndoRate.Size = New System.Drawing.Size(65, 40)
        Me.cmdUndoRate.TabIndex = 15
        Me.cmdUndoRate.Text = "Undo Rate"
        Me.cmdUndoRate.UseVisualStyleBackColor = False
        '
        'lvwBillingRates
        '
        Me.lvwBillingRates.BackColor = System.Drawing.SystemColors.Window
        Me.lvwBillingRates.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwBillingRates_ColumnHeader_1, Me._lvwBillingRates_ColumnHeader_2})
        Me.lvwBillingRates.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwBillingRates.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwBillingRates.GridLines = True
        Me.lvwBillingRates.LabelEdit = True
        Me.lvwBillingRates.Location = New System.Drawing.Point(8, 12)
        Me.lvwBillingRates.Name = "lvwBillingRates"
        Me.lvwBillingRates.Size = New System.Drawing.Size(389, 197)
        Me.lvwBillingRates.TabIndex = 10
        Me.lvwBillingRates.UseCompatibleStateImageBehavior = False
        Me.lvwBillingRates.View = System.Windows.Forms.View.Details
        '
        '_lvwBillingRates_ColumnHeader_1
        '
        Me._lvwBillingRates_ColumnHeader_1.Text = "Code"
        Me._lvwBillingRates_ColumnHeader_1.Width = 227
        '
        '_lvwBillingRates_ColumnHeader_2
        '
        Me._lvwBillingRates_ColumnHeader_2.Text = "Rate"
        Me._lvwBillingRates_ColumnHeader_2.Width = 327
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(236, 216)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(101, 21)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Rate"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 216)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(101, 21)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Code"
        '
        'lstCustomer
        '
        Me.lstCustomer.BackColor = System.Drawing.SystemColors.Window
        Me.lstCustomer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCustomer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCustomer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCustomer.ItemHeight = 14
        Me.lstCustomer.Location = New System.Drawing.Point(4, 8)
        Me.lstCustomer.Name = "lstCustomer"
        Me.lstCustomer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCustomer.Size = New System.Drawing.Size(201, 340)
        Me.lstCustomer.TabIndex = 0
        '
        'frmPayandBill
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(643, 443)
        Me.Controls.Add(Me.cmdUndo)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdAddNew)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.tabPayandBill)
        Me.Controls.Add(Me.lstCustomer)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPayandBill"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pay and Bill"
        Me.tabPayandBill.ResumeLayout(False)
        Me._tabPayandBill_TabPage0.ResumeLayout(False)
        Me.fraGeneral.ResumeLayout(False)
        Me.fraGeneral.PerformLayout()
        Me._tabPayandBill_TabPage1.ResumeLayout(False)
        Me.fraBillingRates.ResumeLayout(False)
        Me.fraBillingRates.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
