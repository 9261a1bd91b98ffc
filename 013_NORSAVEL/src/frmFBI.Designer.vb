<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFBI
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
	Public WithEvents chkAgentRequired As System.Windows.Forms.CheckBox
	Public WithEvents cmdUndo As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents txtSenderEmail As System.Windows.Forms.TextBox
	Public WithEvents txtCurrency As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents _lblCurrency_0 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents txtAddressLine4 As System.Windows.Forms.TextBox
    Public WithEvents txtAddressLine3 As System.Windows.Forms.TextBox
    Public WithEvents txtAddressLine2 As System.Windows.Forms.TextBox
    Public WithEvents chkFaxPreferred As System.Windows.Forms.CheckBox
    Public WithEvents chkTelephonePreferred As System.Windows.Forms.CheckBox
    Public WithEvents chkEmailPreferred As System.Windows.Forms.CheckBox
    Public WithEvents cboTitle As System.Windows.Forms.ComboBox
    Public WithEvents txtCountry As System.Windows.Forms.TextBox
    Public WithEvents txtPostcode As System.Windows.Forms.TextBox
    Public WithEvents txtAddressLine1 As System.Windows.Forms.TextBox
    Public WithEvents txtCompany As System.Windows.Forms.TextBox
    Public WithEvents txtAgentID As System.Windows.Forms.TextBox
    Public WithEvents txtFaxExtension As System.Windows.Forms.TextBox
    Public WithEvents chkFaxWork As System.Windows.Forms.CheckBox
    Public WithEvents chkFaxMobile As System.Windows.Forms.CheckBox
    Public WithEvents txtFax As System.Windows.Forms.TextBox
    Public WithEvents txtTelephoneExtension As System.Windows.Forms.TextBox
    Public WithEvents chkTelephoneWork As System.Windows.Forms.CheckBox
    Public WithEvents chkTelephoneMobile As System.Windows.Forms.CheckBox
    Public WithEvents txtTelephone As System.Windows.Forms.TextBox
    Public WithEvents chkEmailWork As System.Windows.Forms.CheckBox
    Public WithEvents txtEmail As System.Windows.Forms.TextBox
    Public WithEvents txtSurname As System.Windows.Forms.TextBox
    Public WithEvents txtForename As System.Windows.Forms.TextBox
	Public WithEvents _lblAgent_5 As System.Windows.Forms.Label
	Public WithEvents _lblAgent_4 As System.Windows.Forms.Label
	Public WithEvents _lblAgent_3 As System.Windows.Forms.Label
	Public WithEvents _lblAgent_2 As System.Windows.Forms.Label
	Public WithEvents _lblAgent_1 As System.Windows.Forms.Label
	Public WithEvents _lblAgent_12 As System.Windows.Forms.Label
	Public WithEvents _lblAgent_11 As System.Windows.Forms.Label
	Public WithEvents _lblAgent_10 As System.Windows.Forms.Label
	Public WithEvents _lblAgent_0 As System.Windows.Forms.Label
	Public WithEvents _lblAgent_9 As System.Windows.Forms.Label
	Public WithEvents _lblAgent_8 As System.Windows.Forms.Label
	Public WithEvents _lblAgent_7 As System.Windows.Forms.Label
	Public WithEvents _lblAgent_6 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents cboSender As System.Windows.Forms.ComboBox
    Public WithEvents txtSenderID As System.Windows.Forms.TextBox
    Public WithEvents txtPassword As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents lblAgent As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblCurrency As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdUndo = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.cmdSave = New System.Windows.Forms.Button
		Me.txtSenderEmail = New System.Windows.Forms.TextBox
		Me.txtAddressLine4 = New System.Windows.Forms.TextBox
		Me.txtAddressLine3 = New System.Windows.Forms.TextBox
		Me.txtAddressLine2 = New System.Windows.Forms.TextBox
		Me.cboTitle = New System.Windows.Forms.ComboBox
		Me.txtPostcode = New System.Windows.Forms.TextBox
		Me.txtAddressLine1 = New System.Windows.Forms.TextBox
		Me.txtCompany = New System.Windows.Forms.TextBox
		Me.txtAgentID = New System.Windows.Forms.TextBox
		Me.txtFaxExtension = New System.Windows.Forms.TextBox
		Me.txtFax = New System.Windows.Forms.TextBox
		Me.txtTelephoneExtension = New System.Windows.Forms.TextBox
		Me.txtTelephone = New System.Windows.Forms.TextBox
		Me.txtEmail = New System.Windows.Forms.TextBox
		Me.txtSurname = New System.Windows.Forms.TextBox
		Me.txtForename = New System.Windows.Forms.TextBox
		Me.txtSenderID = New System.Windows.Forms.TextBox
		Me.txtPassword = New System.Windows.Forms.TextBox
		Me.cmdSetAllCompanies = New System.Windows.Forms.Button
        Me.chkAgentRequired = New System.Windows.Forms.CheckBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.txtCurrency = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me._lblCurrency_0 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.chkFaxPreferred = New System.Windows.Forms.CheckBox
        Me.chkTelephonePreferred = New System.Windows.Forms.CheckBox
        Me.chkEmailPreferred = New System.Windows.Forms.CheckBox
        Me.txtCountry = New System.Windows.Forms.TextBox
        Me.chkFaxWork = New System.Windows.Forms.CheckBox
        Me.chkFaxMobile = New System.Windows.Forms.CheckBox
        Me.chkTelephoneWork = New System.Windows.Forms.CheckBox
        Me.chkTelephoneMobile = New System.Windows.Forms.CheckBox
        Me.chkEmailWork = New System.Windows.Forms.CheckBox
        Me._lblAgent_5 = New System.Windows.Forms.Label
        Me._lblAgent_4 = New System.Windows.Forms.Label
        Me._lblAgent_3 = New System.Windows.Forms.Label
        Me._lblAgent_2 = New System.Windows.Forms.Label
        Me._lblAgent_1 = New System.Windows.Forms.Label
        Me._lblAgent_12 = New System.Windows.Forms.Label
        Me._lblAgent_11 = New System.Windows.Forms.Label
        Me._lblAgent_10 = New System.Windows.Forms.Label
        Me._lblAgent_0 = New System.Windows.Forms.Label
        Me._lblAgent_9 = New System.Windows.Forms.Label
        Me._lblAgent_8 = New System.Windows.Forms.Label
        Me._lblAgent_7 = New System.Windows.Forms.Label
        Me._lblAgent_6 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.cboSender = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblAgent = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblCurrency = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.lblAgent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCurrency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdUndo
        '
        Me.cmdUndo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUndo.CausesValidation = False
        Me.cmdUndo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUndo.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdUndo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUndo.Location = New System.Drawing.Point(456, 319)
        Me.cmdUndo.Name = "cmdUndo"
        Me.cmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUndo.Size = New System.Drawing.Size(60, 40)
        Me.cmdUndo.TabIndex = 31
        Me.cmdUndo.Text = "&Undo"
        Me.ToolTip1.SetToolTip(Me.cmdUndo, "Undo Changes")
        Me.cmdUndo.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.CausesValidation = False
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(384, 319)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(60, 40)
        Me.cmdClose.TabIndex = 30
        Me.cmdClose.Text = "C&lose"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the form")
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(528, 319)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(60, 40)
        Me.cmdSave.TabIndex = 32
        Me.cmdSave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save all changes")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'txtSenderEmail
        '
        Me.txtSenderEmail.AcceptsReturn = True
        Me.txtSenderEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtSenderEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSenderEmail.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSenderEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSenderEmail.Location = New System.Drawing.Point(96, 40)
        Me.txtSenderEmail.MaxLength = 0
        Me.txtSenderEmail.Name = "txtSenderEmail"
        Me.txtSenderEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSenderEmail.Size = New System.Drawing.Size(129, 20)
        Me.txtSenderEmail.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.txtSenderEmail, "email of contact")
        '
        'txtAddressLine4
        '
        Me.txtAddressLine4.AcceptsReturn = True
        Me.txtAddressLine4.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddressLine4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddressLine4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddressLine4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddressLine4.Location = New System.Drawing.Point(88, 136)
        Me.txtAddressLine4.MaxLength = 35
        Me.txtAddressLine4.Name = "txtAddressLine4"
        Me.txtAddressLine4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddressLine4.Size = New System.Drawing.Size(201, 20)
        Me.txtAddressLine4.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtAddressLine4, "Address Line 1 must be present if any other lines are entered")
        '
        'txtAddressLine3
        '
        Me.txtAddressLine3.AcceptsReturn = True
        Me.txtAddressLine3.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddressLine3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddressLine3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddressLine3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddressLine3.Location = New System.Drawing.Point(88, 112)
        Me.txtAddressLine3.MaxLength = 35
        Me.txtAddressLine3.Name = "txtAddressLine3"
        Me.txtAddressLine3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddressLine3.Size = New System.Drawing.Size(201, 20)
        Me.txtAddressLine3.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtAddressLine3, "Address Line 1 must be present if any other lines are entered")
        '
        'txtAddressLine2
        '
        Me.txtAddressLine2.AcceptsReturn = True
        Me.txtAddressLine2.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddressLine2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddressLine2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddressLine2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddressLine2.Location = New System.Drawing.Point(88, 88)
        Me.txtAddressLine2.MaxLength = 35
        Me.txtAddressLine2.Name = "txtAddressLine2"
        Me.txtAddressLine2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddressLine2.Size = New System.Drawing.Size(201, 20)
        Me.txtAddressLine2.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtAddressLine2, "Address Line 1 must be present if any other lines are entered")
        '
        'cboTitle
        '
        Me.cboTitle.BackColor = System.Drawing.SystemColors.Window
        Me.cboTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTitle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTitle.Location = New System.Drawing.Point(376, 16)
        Me.cboTitle.Name = "cboTitle"
        Me.cboTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTitle.Size = New System.Drawing.Size(145, 22)
        Me.cboTitle.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cboTitle, "Title of Agent contact")
        '
        'txtPostcode
        '
        Me.txtPostcode.AcceptsReturn = True
        Me.txtPostcode.BackColor = System.Drawing.SystemColors.Window
        Me.txtPostcode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPostcode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostcode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPostcode.Location = New System.Drawing.Point(88, 160)
        Me.txtPostcode.MaxLength = 8
        Me.txtPostcode.Name = "txtPostcode"
        Me.txtPostcode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPostcode.Size = New System.Drawing.Size(89, 20)
        Me.txtPostcode.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtPostcode, "Post Code must be entered if Address is entered")
        '
        'txtAddressLine1
        '
        Me.txtAddressLine1.AcceptsReturn = True
        Me.txtAddressLine1.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddressLine1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddressLine1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddressLine1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddressLine1.Location = New System.Drawing.Point(88, 64)
        Me.txtAddressLine1.MaxLength = 35
        Me.txtAddressLine1.Name = "txtAddressLine1"
        Me.txtAddressLine1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddressLine1.Size = New System.Drawing.Size(201, 20)
        Me.txtAddressLine1.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtAddressLine1, "Address Line 1 must be present if any other lines are entered")
        '
        'txtCompany
        '
        Me.txtCompany.AcceptsReturn = True
        Me.txtCompany.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompany.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompany.Location = New System.Drawing.Point(88, 40)
        Me.txtCompany.MaxLength = 35
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompany.Size = New System.Drawing.Size(201, 20)
        Me.txtCompany.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtCompany, "Company Name")
        '
        'txtAgentID
        '
        Me.txtAgentID.AcceptsReturn = True
        Me.txtAgentID.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentID.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentID.Location = New System.Drawing.Point(88, 16)
        Me.txtAgentID.MaxLength = 35
        Me.txtAgentID.Name = "txtAgentID"
        Me.txtAgentID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentID.Size = New System.Drawing.Size(201, 20)
        Me.txtAgentID.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtAgentID, "Agent ID")
        '
        'txtFaxExtension
        '
        Me.txtFaxExtension.AcceptsReturn = True
        Me.txtFaxExtension.BackColor = System.Drawing.SystemColors.Window
        Me.txtFaxExtension.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFaxExtension.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaxExtension.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFaxExtension.Location = New System.Drawing.Point(376, 184)
        Me.txtFaxExtension.MaxLength = 6
        Me.txtFaxExtension.Name = "txtFaxExtension"
        Me.txtFaxExtension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFaxExtension.Size = New System.Drawing.Size(89, 20)
        Me.txtFaxExtension.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.txtFaxExtension, "Fax entension number of Agent contact")
        '
        'txtFax
        '
        Me.txtFax.AcceptsReturn = True
        Me.txtFax.BackColor = System.Drawing.SystemColors.Window
        Me.txtFax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFax.Location = New System.Drawing.Point(376, 160)
        Me.txtFax.MaxLength = 20
        Me.txtFax.Name = "txtFax"
        Me.txtFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFax.Size = New System.Drawing.Size(89, 20)
        Me.txtFax.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.txtFax, "Fax of Agent contact")
        '
        'txtTelephoneExtension
        '
        Me.txtTelephoneExtension.AcceptsReturn = True
        Me.txtTelephoneExtension.BackColor = System.Drawing.SystemColors.Window
        Me.txtTelephoneExtension.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTelephoneExtension.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelephoneExtension.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTelephoneExtension.Location = New System.Drawing.Point(376, 136)
        Me.txtTelephoneExtension.MaxLength = 6
        Me.txtTelephoneExtension.Name = "txtTelephoneExtension"
        Me.txtTelephoneExtension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTelephoneExtension.Size = New System.Drawing.Size(89, 20)
        Me.txtTelephoneExtension.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.txtTelephoneExtension, "Extension number of Agent contact")
        '
        'txtTelephone
        '
        Me.txtTelephone.AcceptsReturn = True
        Me.txtTelephone.BackColor = System.Drawing.SystemColors.Window
        Me.txtTelephone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTelephone.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelephone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTelephone.Location = New System.Drawing.Point(376, 112)
        Me.txtTelephone.MaxLength = 20
        Me.txtTelephone.Name = "txtTelephone"
        Me.txtTelephone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTelephone.Size = New System.Drawing.Size(89, 20)
        Me.txtTelephone.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.txtTelephone, "Telephone of Agent contact")
        '
        'txtEmail
        '
        Me.txtEmail.AcceptsReturn = True
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmail.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmail.Location = New System.Drawing.Point(376, 88)
        Me.txtEmail.MaxLength = 0
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmail.Size = New System.Drawing.Size(145, 20)
        Me.txtEmail.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.txtEmail, "email of Agent contact")
        '
        'txtSurname
        '
        Me.txtSurname.AcceptsReturn = True
        Me.txtSurname.BackColor = System.Drawing.SystemColors.Window
        Me.txtSurname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSurname.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSurname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSurname.Location = New System.Drawing.Point(376, 64)
        Me.txtSurname.MaxLength = 35
        Me.txtSurname.Name = "txtSurname"
        Me.txtSurname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSurname.Size = New System.Drawing.Size(145, 20)
        Me.txtSurname.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.txtSurname, "Forename of Agent contact")
        '
        'txtForename
        '
        Me.txtForename.AcceptsReturn = True
        Me.txtForename.BackColor = System.Drawing.SystemColors.Window
        Me.txtForename.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtForename.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtForename.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtForename.Location = New System.Drawing.Point(376, 40)
        Me.txtForename.MaxLength = 35
        Me.txtForename.Name = "txtForename"
        Me.txtForename.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtForename.Size = New System.Drawing.Size(145, 20)
        Me.txtForename.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.txtForename, "Forename of Agent contact")
        '
        'txtSenderID
        '
        Me.txtSenderID.AcceptsReturn = True
        Me.txtSenderID.BackColor = System.Drawing.SystemColors.Window
        Me.txtSenderID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSenderID.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSenderID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSenderID.Location = New System.Drawing.Point(88, 16)
        Me.txtSenderID.MaxLength = 0
        Me.txtSenderID.Name = "txtSenderID"
        Me.txtSenderID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSenderID.Size = New System.Drawing.Size(129, 20)
        Me.txtSenderID.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.txtSenderID, "Sender ID must be entered in order to efile")
        '
        'txtPassword
        '
        Me.txtPassword.AcceptsReturn = True
        Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPassword.Location = New System.Drawing.Point(88, 40)
        Me.txtPassword.MaxLength = 12
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPassword.Size = New System.Drawing.Size(129, 20)
        Me.txtPassword.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.txtPassword, "Password must be entered in order to efile")
        '
        'cmdSetAllCompanies
        '
        Me.cmdSetAllCompanies.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSetAllCompanies.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSetAllCompanies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSetAllCompanies.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSetAllCompanies.Location = New System.Drawing.Point(592, 319)
        Me.cmdSetAllCompanies.Name = "cmdSetAllCompanies"
        Me.cmdSetAllCompanies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSetAllCompanies.Size = New System.Drawing.Size(73, 40)
        Me.cmdSetAllCompanies.TabIndex = 46
        Me.cmdSetAllCompanies.Text = "&Set All Companies"
        Me.ToolTip1.SetToolTip(Me.cmdSetAllCompanies, "Set ID authentication for all companies in database")
        Me.cmdSetAllCompanies.UseVisualStyleBackColor = False
        '
        'chkAgentRequired
        '
        Me.chkAgentRequired.BackColor = System.Drawing.SystemColors.Control
        Me.chkAgentRequired.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAgentRequired.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAgentRequired.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAgentRequired.Location = New System.Drawing.Point(8, 5)
        Me.chkAgentRequired.Name = "chkAgentRequired"
        Me.chkAgentRequired.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAgentRequired.Size = New System.Drawing.Size(121, 17)
        Me.chkAgentRequired.TabIndex = 0
        Me.chkAgentRequired.Text = "Agent Required"
        Me.chkAgentRequired.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.txtSenderEmail)
        Me.Frame3.Controls.Add(Me.txtCurrency)
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.Controls.Add(Me._lblCurrency_0)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 240)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(281, 73)
        Me.Frame3.TabIndex = 45
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "General"
        '
        'txtCurrency
        '
        Me.txtCurrency.AcceptsReturn = True
        Me.txtCurrency.BackColor = System.Drawing.SystemColors.Window
        Me.txtCurrency.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCurrency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrency.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCurrency.Location = New System.Drawing.Point(96, 16)
        Me.txtCurrency.MaxLength = 3
        Me.txtCurrency.Name = "txtCurrency"
        Me.txtCurrency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCurrency.Size = New System.Drawing.Size(65, 20)
        Me.txtCurrency.TabIndex = 9
        Me.txtCurrency.Text = "GBP"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(65, 17)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "Email"
        '
        '_lblCurrency_0
        '
        Me._lblCurrency_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblCurrency_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCurrency_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCurrency_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCurrency.SetIndex(Me._lblCurrency_0, CType(0, Short))
        Me._lblCurrency_0.Location = New System.Drawing.Point(8, 16)
        Me._lblCurrency_0.Name = "_lblCurrency_0"
        Me._lblCurrency_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCurrency_0.Size = New System.Drawing.Size(89, 25)
        Me._lblCurrency_0.TabIndex = 46
        Me._lblCurrency_0.Text = "Default Currency"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txtAddressLine4)
        Me.Frame2.Controls.Add(Me.txtAddressLine3)
        Me.Frame2.Controls.Add(Me.txtAddressLine2)
        Me.Frame2.Controls.Add(Me.chkFaxPreferred)
        Me.Frame2.Controls.Add(Me.chkTelephonePreferred)
        Me.Frame2.Controls.Add(Me.chkEmailPreferred)
        Me.Frame2.Controls.Add(Me.cboTitle)
        Me.Frame2.Controls.Add(Me.txtCountry)
        Me.Frame2.Controls.Add(Me.txtPostcode)
        Me.Frame2.Controls.Add(Me.txtAddressLine1)
        Me.Frame2.Controls.Add(Me.txtCompany)
        Me.Frame2.Controls.Add(Me.txtAgentID)
        Me.Frame2.Controls.Add(Me.txtFaxExtension)
        Me.Frame2.Controls.Add(Me.chkFaxWork)
        Me.Frame2.Controls.Add(Me.chkFaxMobile)
        Me.Frame2.Controls.Add(Me.txtFax)
        Me.Frame2.Controls.Add(Me.txtTelephoneExtension)
        Me.Frame2.Controls.Add(Me.chkTelephoneWork)
        Me.Frame2.Controls.Add(Me.chkTelephoneMobile)
        Me.Frame2.Controls.Add(Me.txtTelephone)
        Me.Frame2.Controls.Add(Me.chkEmailWork)
        Me.Frame2.Controls.Add(Me.txtEmail)
        Me.Frame2.Controls.Add(Me.txtSurname)
        Me.Frame2.Controls.Add(Me.txtForename)
        Me.Frame2.Controls.Add(Me._lblAgent_5)
        Me.Frame2.Controls.Add(Me._lblAgent_4)
        Me.Frame2.Controls.Add(Me._lblAgent_3)
        Me.Frame2.Controls.Add(Me._lblAgent_2)
        Me.Frame2.Controls.Add(Me._lblAgent_1)
        Me.Frame2.Controls.Add(Me._lblAgent_12)
        Me.Frame2.Controls.Add(Me._lblAgent_11)
        Me.Frame2.Controls.Add(Me._lblAgent_10)
        Me.Frame2.Controls.Add(Me._lblAgent_0)
        Me.Frame2.Controls.Add(Me._lblAgent_9)
        Me.Frame2.Controls.Add(Me._lblAgent_8)
        Me.Frame2.Controls.Add(Me._lblAgent_7)
        Me.Frame2.Controls.Add(Me._lblAgent_6)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 24)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(665, 209)
        Me.Frame2.TabIndex = 36
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Agent Contact"
        '
        'chkFaxPreferred
        '
        Me.chkFaxPreferred.BackColor = System.Drawing.SystemColors.Control
        Me.chkFaxPreferred.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFaxPreferred.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFaxPreferred.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFaxPreferred.Location = New System.Drawing.Point(584, 160)
        Me.chkFaxPreferred.Name = "chkFaxPreferred"
        Me.chkFaxPreferred.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFaxPreferred.Size = New System.Drawing.Size(73, 17)
        Me.chkFaxPreferred.TabIndex = 25
        Me.chkFaxPreferred.Text = "Preferred"
        Me.chkFaxPreferred.UseVisualStyleBackColor = False
        '
        'chkTelephonePreferred
        '
        Me.chkTelephonePreferred.BackColor = System.Drawing.SystemColors.Control
        Me.chkTelephonePreferred.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTelephonePreferred.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTelephonePreferred.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTelephonePreferred.Location = New System.Drawing.Point(584, 112)
        Me.chkTelephonePreferred.Name = "chkTelephonePreferred"
        Me.chkTelephonePreferred.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTelephonePreferred.Size = New System.Drawing.Size(73, 17)
        Me.chkTelephonePreferred.TabIndex = 20
        Me.chkTelephonePreferred.Text = "Preferred"
        Me.chkTelephonePreferred.UseVisualStyleBackColor = False
        '
        'chkEmailPreferred
        '
        Me.chkEmailPreferred.BackColor = System.Drawing.SystemColors.Control
        Me.chkEmailPreferred.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEmailPreferred.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmailPreferred.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEmailPreferred.Location = New System.Drawing.Point(584, 88)
        Me.chkEmailPreferred.Name = "chkEmailPreferred"
        Me.chkEmailPreferred.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEmailPreferred.Size = New System.Drawing.Size(73, 17)
        Me.chkEmailPreferred.TabIndex = 16
        Me.chkEmailPreferred.Text = "Preferred"
        Me.chkEmailPreferred.UseVisualStyleBackColor = False
        '
        'txtCountry
        '
        Me.txtCountry.AcceptsReturn = True
        Me.txtCountry.BackColor = System.Drawing.SystemColors.Window
        Me.txtCountry.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCountry.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCountry.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCountry.Location = New System.Drawing.Point(88, 184)
        Me.txtCountry.MaxLength = 0
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCountry.Size = New System.Drawing.Size(89, 20)
        Me.txtCountry.TabIndex = 8
        '
        'chkFaxWork
        '
        Me.chkFaxWork.BackColor = System.Drawing.SystemColors.Control
        Me.chkFaxWork.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFaxWork.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFaxWork.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFaxWork.Location = New System.Drawing.Point(528, 160)
        Me.chkFaxWork.Name = "chkFaxWork"
        Me.chkFaxWork.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFaxWork.Size = New System.Drawing.Size(59, 17)
        Me.chkFaxWork.TabIndex = 24
        Me.chkFaxWork.Text = "Work"
        Me.chkFaxWork.UseVisualStyleBackColor = False
        '
        'chkFaxMobile
        '
        Me.chkFaxMobile.BackColor = System.Drawing.SystemColors.Control
        Me.chkFaxMobile.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFaxMobile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFaxMobile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFaxMobile.Location = New System.Drawing.Point(472, 160)
        Me.chkFaxMobile.Name = "chkFaxMobile"
        Me.chkFaxMobile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFaxMobile.Size = New System.Drawing.Size(65, 17)
        Me.chkFaxMobile.TabIndex = 23
        Me.chkFaxMobile.Text = "Mobile"
        Me.chkFaxMobile.UseVisualStyleBackColor = False
        '
        'chkTelephoneWork
        '
        Me.chkTelephoneWork.BackColor = System.Drawing.SystemColors.Control
        Me.chkTelephoneWork.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTelephoneWork.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTelephoneWork.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTelephoneWork.Location = New System.Drawing.Point(528, 111)
        Me.chkTelephoneWork.Name = "chkTelephoneWork"
        Me.chkTelephoneWork.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTelephoneWork.Size = New System.Drawing.Size(59, 18)
        Me.chkTelephoneWork.TabIndex = 19
        Me.chkTelephoneWork.Text = "Work"
        Me.chkTelephoneWork.UseVisualStyleBackColor = False
        '
        'chkTelephoneMobile
        '
        Me.chkTelephoneMobile.BackColor = System.Drawing.SystemColors.Control
        Me.chkTelephoneMobile.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTelephoneMobile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTelephoneMobile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTelephoneMobile.Location = New System.Drawing.Point(472, 112)
        Me.chkTelephoneMobile.Name = "chkTelephoneMobile"
        Me.chkTelephoneMobile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTelephoneMobile.Size = New System.Drawing.Size(65, 17)
        Me.chkTelephoneMobile.TabIndex = 18
        Me.chkTelephoneMobile.Text = "Mobile"
        Me.chkTelephoneMobile.UseVisualStyleBackColor = False
        '
        'chkEmailWork
        '
        Me.chkEmailWork.BackColor = System.Drawing.SystemColors.Control
        Me.chkEmailWork.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEmailWork.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmailWork.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEmailWork.Location = New System.Drawing.Point(528, 88)
        Me.chkEmailWork.Name = "chkEmailWork"
        Me.chkEmailWork.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEmailWork.Size = New System.Drawing.Size(68, 17)
        Me.chkEmailWork.TabIndex = 15
        Me.chkEmailWork.Text = "Work"
        Me.chkEmailWork.UseVisualStyleBackColor = False
        '
        '_lblAgent_5
        '
        Me._lblAgent_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblAgent_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAgent_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAgent_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAgent.SetIndex(Me._lblAgent_5, CType(5, Short))
        Me._lblAgent_5.Location = New System.Drawing.Point(8, 184)
        Me._lblAgent_5.Name = "_lblAgent_5"
        Me._lblAgent_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAgent_5.Size = New System.Drawing.Size(73, 17)
        Me._lblAgent_5.TabIndex = 52
        Me._lblAgent_5.Text = "Country"
        '
        '_lblAgent_4
        '
        Me._lblAgent_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblAgent_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAgent_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAgent_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAgent.SetIndex(Me._lblAgent_4, CType(4, Short))
        Me._lblAgent_4.Location = New System.Drawing.Point(8, 160)
        Me._lblAgent_4.Name = "_lblAgent_4"
        Me._lblAgent_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAgent_4.Size = New System.Drawing.Size(73, 17)
        Me._lblAgent_4.TabIndex = 51
        Me._lblAgent_4.Text = "UK Postcode"
        '
        '_lblAgent_3
        '
        Me._lblAgent_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblAgent_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAgent_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAgent_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAgent.SetIndex(Me._lblAgent_3, CType(3, Short))
        Me._lblAgent_3.Location = New System.Drawing.Point(8, 64)
        Me._lblAgent_3.Name = "_lblAgent_3"
        Me._lblAgent_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAgent_3.Size = New System.Drawing.Size(81, 25)
        Me._lblAgent_3.TabIndex = 50
        Me._lblAgent_3.Text = "Address Line"
        '
        '_lblAgent_2
        '
        Me._lblAgent_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblAgent_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAgent_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAgent_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAgent.SetIndex(Me._lblAgent_2, CType(2, Short))
        Me._lblAgent_2.Location = New System.Drawing.Point(8, 40)
        Me._lblAgent_2.Name = "_lblAgent_2"
        Me._lblAgent_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAgent_2.Size = New System.Drawing.Size(81, 17)
        Me._lblAgent_2.TabIndex = 49
        Me._lblAgent_2.Text = "Company"
        '
        '_lblAgent_1
        '
        Me._lblAgent_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblAgent_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAgent_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAgent_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAgent.SetIndex(Me._lblAgent_1, CType(1, Short))
        Me._lblAgent_1.Location = New System.Drawing.Point(8, 16)
        Me._lblAgent_1.Name = "_lblAgent_1"
        Me._lblAgent_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAgent_1.Size = New System.Drawing.Size(73, 17)
        Me._lblAgent_1.TabIndex = 48
        Me._lblAgent_1.Text = "Agent ID"
        '
        '_lblAgent_12
        '
        Me._lblAgent_12.BackColor = System.Drawing.SystemColors.Control
        Me._lblAgent_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAgent_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAgent_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAgent.SetIndex(Me._lblAgent_12, CType(12, Short))
        Me._lblAgent_12.Location = New System.Drawing.Point(296, 184)
        Me._lblAgent_12.Name = "_lblAgent_12"
        Me._lblAgent_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAgent_12.Size = New System.Drawing.Size(57, 17)
        Me._lblAgent_12.TabIndex = 44
        Me._lblAgent_12.Text = "Extension"
        '
        '_lblAgent_11
        '
        Me._lblAgent_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblAgent_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAgent_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAgent_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAgent.SetIndex(Me._lblAgent_11, CType(11, Short))
        Me._lblAgent_11.Location = New System.Drawing.Point(296, 160)
        Me._lblAgent_11.Name = "_lblAgent_11"
        Me._lblAgent_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAgent_11.Size = New System.Drawing.Size(65, 17)
        Me._lblAgent_11.TabIndex = 43
        Me._lblAgent_11.Text = "Fax"
        '
        '_lblAgent_10
        '
        Me._lblAgent_10.BackColor = System.Drawing.SystemColors.Control
        Me._lblAgent_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAgent_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAgent_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAgent.SetIndex(Me._lblAgent_10, CType(10, Short))
        Me._lblAgent_10.Location = New System.Drawing.Point(296, 136)
        Me._lblAgent_10.Name = "_lblAgent_10"
        Me._lblAgent_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAgent_10.Size = New System.Drawing.Size(57, 17)
        Me._lblAgent_10.TabIndex = 42
        Me._lblAgent_10.Text = "Extension"
        '
        '_lblAgent_0
        '
        Me._lblAgent_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblAgent_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAgent_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAgent_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAgent.SetIndex(Me._lblAgent_0, CType(0, Short))
        Me._lblAgent_0.Location = New System.Drawing.Point(296, 112)
        Me._lblAgent_0.Name = "_lblAgent_0"
        Me._lblAgent_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAgent_0.Size = New System.Drawing.Size(57, 17)
        Me._lblAgent_0.TabIndex = 41
        Me._lblAgent_0.Text = "Telephone"
        '
        '_lblAgent_9
        '
        Me._lblAgent_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblAgent_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAgent_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAgent_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAgent.SetIndex(Me._lblAgent_9, CType(9, Short))
        Me._lblAgent_9.Location = New System.Drawing.Point(296, 88)
        Me._lblAgent_9.Name = "_lblAgent_9"
        Me._lblAgent_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAgent_9.Size = New System.Drawing.Size(57, 17)
        Me._lblAgent_9.TabIndex = 40
        Me._lblAgent_9.Text = "Email"
        '
        '_lblAgent_8
        '
        Me._lblAgent_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblAgent_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAgent_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAgent_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAgent.SetIndex(Me._lblAgent_8, CType(8, Short))
        Me._lblAgent_8.Location = New System.Drawing.Point(296, 64)
        Me._lblAgent_8.Name = "_lblAgent_8"
        Me._lblAgent_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAgent_8.Size = New System.Drawing.Size(73, 17)
        Me._lblAgent_8.TabIndex = 39
        Me._lblAgent_8.Text = "Surname"
        '
        '_lblAgent_7
        '
        Me._lblAgent_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblAgent_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAgent_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAgent_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAgent.SetIndex(Me._lblAgent_7, CType(7, Short))
        Me._lblAgent_7.Location = New System.Drawing.Point(296, 40)
        Me._lblAgent_7.Name = "_lblAgent_7"
        Me._lblAgent_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAgent_7.Size = New System.Drawing.Size(73, 17)
        Me._lblAgent_7.TabIndex = 38
        Me._lblAgent_7.Text = "Forename"
        '
        '_lblAgent_6
        '
        Me._lblAgent_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblAgent_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAgent_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAgent_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAgent.SetIndex(Me._lblAgent_6, CType(6, Short))
        Me._lblAgent_6.Location = New System.Drawing.Point(296, 16)
        Me._lblAgent_6.Name = "_lblAgent_6"
        Me._lblAgent_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAgent_6.Size = New System.Drawing.Size(73, 17)
        Me._lblAgent_6.TabIndex = 37
        Me._lblAgent_6.Text = "Title"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cboSender)
        Me.Frame1.Controls.Add(Me.txtSenderID)
        Me.Frame1.Controls.Add(Me.txtPassword)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(296, 240)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(377, 73)
        Me.Frame1.TabIndex = 33
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "ID Authentication"
        '
        'cboSender
        '
        Me.cboSender.BackColor = System.Drawing.SystemColors.Window
        Me.cboSender.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSender.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSender.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSender.Location = New System.Drawing.Point(232, 40)
        Me.cboSender.Name = "cboSender"
        Me.cboSender.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSender.Size = New System.Drawing.Size(137, 22)
        Me.cboSender.TabIndex = 29
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(232, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 17)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "Sender"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(65, 17)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "User ID"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(73, 25)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Password"
        '
        'frmFBI
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdUndo
        Me.ClientSize = New System.Drawing.Size(685, 371)
        Me.Controls.Add(Me.cmdSetAllCompanies)
        Me.Controls.Add(Me.chkAgentRequired)
        Me.Controls.Add(Me.cmdUndo)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFBI"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "File By Internet"
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.lblAgent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCurrency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdSetAllCompanies As System.Windows.Forms.Button
#End Region
End Class
