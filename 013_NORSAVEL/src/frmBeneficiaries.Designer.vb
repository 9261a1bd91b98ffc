<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBeneficiaries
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
Public WithEvents fraBeneficiaries As System.Windows.Forms.GroupBox
Public WithEvents txtEmail As System.Windows.Forms.TextBox
Public WithEvents Label7 As System.Windows.Forms.Label
Friend WithEvents txtPostcode As System.Windows.Forms.TextBox
Friend WithEvents txtCompanyAddress4 As System.Windows.Forms.TextBox
Friend WithEvents txtCompanyAddress3 As System.Windows.Forms.TextBox
Friend WithEvents txtCompanyAddress2 As System.Windows.Forms.TextBox
Friend WithEvents txtCompanyAddress1 As System.Windows.Forms.TextBox
Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
Public WithEvents lstBeneficiaries As System.Windows.Forms.ListBox
Public WithEvents txtBeneficiary As System.Windows.Forms.TextBox
Public WithEvents txtTelephone As System.Windows.Forms.TextBox
Public WithEvents Label1 As System.Windows.Forms.Label
Public WithEvents Label6 As System.Windows.Forms.Label
Public WithEvents cmdUndo As System.Windows.Forms.Button
Public WithEvents cmdDelete As System.Windows.Forms.Button
Public WithEvents cmdAddNew As System.Windows.Forms.Button
Public WithEvents cmdSave As System.Windows.Forms.Button
Public WithEvents cmdClose As System.Windows.Forms.Button
Public WithEvents fraBankDetails As System.Windows.Forms.GroupBox
Public WithEvents cmdAddBank As System.Windows.Forms.Button
Public WithEvents cboBankSortCode As System.Windows.Forms.ComboBox
Public WithEvents txtAccountNumber As System.Windows.Forms.TextBox
Public WithEvents lblBankName As System.Windows.Forms.Label
Public WithEvents lblBankBranch As System.Windows.Forms.Label
Public WithEvents _lblFormLabel_11 As System.Windows.Forms.Label
Public WithEvents _lblFormLabel_12 As System.Windows.Forms.Label
Public WithEvents _lblFormLabel_13 As System.Windows.Forms.Label
Public WithEvents _lblFormLabel_14 As System.Windows.Forms.Label
Public WithEvents chkPension As System.Windows.Forms.CheckBox
Public WithEvents chkDefaultBeneficiaries As System.Windows.Forms.CheckBox
Public WithEvents cboBeneficiaryType As System.Windows.Forms.ComboBox
Public WithEvents Label2 As System.Windows.Forms.Label
Friend WithEvents fraBenType As System.Windows.Forms.GroupBox
Friend WithEvents fraNOW As System.Windows.Forms.GroupBox
Friend WithEvents fraNEST As System.Windows.Forms.GroupBox
Friend WithEvents Label4 As Label
Friend WithEvents txtNOWSchemeCategory As TextBox
Friend WithEvents Label3 As Label
Friend WithEvents txtNOWScheme As TextBox
Friend WithEvents Label5 As Label
Friend WithEvents txtNOWEmployerIdentifier As TextBox
Friend WithEvents Label9 As Label
Friend WithEvents txtNOWPayPointCode As TextBox
Friend WithEvents Label8 As Label
Friend WithEvents txtNOWSchemeIndicator As TextBox
Friend WithEvents Label10 As Label
Public WithEvents Label100 As System.Windows.Forms.Label
Public WithEvents txtNESTEmployerRef As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraBeneficiaries = New System.Windows.Forms.GroupBox()
        Me.fraNOW = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtNOWPayPointCode = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtNOWSchemeIndicator = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNOWEmployerIdentifier = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNOWSchemeCategory = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNOWScheme = New System.Windows.Forms.TextBox()
        Me.fraNEST = New System.Windows.Forms.GroupBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.txtNESTEmployerRef = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboBeneficiaryType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkDefaultBeneficiaries = New System.Windows.Forms.CheckBox()
        Me.chkPension = New System.Windows.Forms.CheckBox()
        Me.fraBankDetails = New System.Windows.Forms.GroupBox()
        Me.cmdAddBank = New System.Windows.Forms.Button()
        Me.cboBankSortCode = New System.Windows.Forms.ComboBox()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.lblBankName = New System.Windows.Forms.Label()
        Me.lblBankBranch = New System.Windows.Forms.Label()
        Me._lblFormLabel_11 = New System.Windows.Forms.Label()
        Me._lblFormLabel_12 = New System.Windows.Forms.Label()
        Me._lblFormLabel_13 = New System.Windows.Forms.Label()
        Me._lblFormLabel_14 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPostcode = New System.Windows.Forms.TextBox()
        Me.txtCompanyAddress4 = New System.Windows.Forms.TextBox()
        Me.txtCompanyAddress3 = New System.Windows.Forms.TextBox()
        Me.txtCompanyAddress2 = New System.Windows.Forms.TextBox()
        Me.txtCompanyAddress1 = New System.Windows.Forms.TextBox()
        Me._lblFormLabel_2 = New System.Windows.Forms.Label()
        Me._lblFormLabel_1 = New System.Windows.Forms.Label()
        Me.lstBeneficiaries = New System.Windows.Forms.ListBox()
        Me.txtBeneficiary = New System.Windows.Forms.TextBox()
        Me.txtTelephone = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.fraBenType = New System.Windows.Forms.GroupBox()
        Me.cmdUndo = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdAddNew = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.fraBeneficiaries.SuspendLayout()
        Me.fraNOW.SuspendLayout()
        Me.fraNEST.SuspendLayout()
        Me.fraBankDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraBeneficiaries
        '
        Me.fraBeneficiaries.BackColor = System.Drawing.SystemColors.Control
        Me.fraBeneficiaries.Controls.Add(Me.fraNEST)
        Me.fraBeneficiaries.Controls.Add(Me.fraNOW)
        Me.fraBeneficiaries.Controls.Add(Me.cboBeneficiaryType)
        Me.fraBeneficiaries.Controls.Add(Me.Label2)
        Me.fraBeneficiaries.Controls.Add(Me.chkDefaultBeneficiaries)
        Me.fraBeneficiaries.Controls.Add(Me.chkPension)
        Me.fraBeneficiaries.Controls.Add(Me.fraBankDetails)
        Me.fraBeneficiaries.Controls.Add(Me.txtEmail)
        Me.fraBeneficiaries.Controls.Add(Me.Label7)
        Me.fraBeneficiaries.Controls.Add(Me.txtPostcode)
        Me.fraBeneficiaries.Controls.Add(Me.txtCompanyAddress4)
        Me.fraBeneficiaries.Controls.Add(Me.txtCompanyAddress3)
        Me.fraBeneficiaries.Controls.Add(Me.txtCompanyAddress2)
        Me.fraBeneficiaries.Controls.Add(Me.txtCompanyAddress1)
        Me.fraBeneficiaries.Controls.Add(Me._lblFormLabel_2)
        Me.fraBeneficiaries.Controls.Add(Me._lblFormLabel_1)
        Me.fraBeneficiaries.Controls.Add(Me.lstBeneficiaries)
        Me.fraBeneficiaries.Controls.Add(Me.txtBeneficiary)
        Me.fraBeneficiaries.Controls.Add(Me.txtTelephone)
        Me.fraBeneficiaries.Controls.Add(Me.Label1)
        Me.fraBeneficiaries.Controls.Add(Me.Label6)
        Me.fraBeneficiaries.Controls.Add(Me.fraBenType)
        Me.fraBeneficiaries.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBeneficiaries.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBeneficiaries.Location = New System.Drawing.Point(12, 12)
        Me.fraBeneficiaries.Name = "fraBeneficiaries"
        Me.fraBeneficiaries.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBeneficiaries.Size = New System.Drawing.Size(543, 564)
        Me.fraBeneficiaries.TabIndex = 10
        Me.fraBeneficiaries.TabStop = False
        Me.fraBeneficiaries.Text = "Beneficiaries"
        '
        'fraNOW
        '
        Me.fraNOW.Controls.Add(Me.Label9)
        Me.fraNOW.Controls.Add(Me.txtNOWPayPointCode)
        Me.fraNOW.Controls.Add(Me.Label8)
        Me.fraNOW.Controls.Add(Me.txtNOWSchemeIndicator)
        Me.fraNOW.Controls.Add(Me.Label5)
        Me.fraNOW.Controls.Add(Me.txtNOWEmployerIdentifier)
        Me.fraNOW.Controls.Add(Me.Label4)
        Me.fraNOW.Controls.Add(Me.txtNOWSchemeCategory)
        Me.fraNOW.Controls.Add(Me.Label3)
        Me.fraNOW.Controls.Add(Me.txtNOWScheme)
        Me.fraNOW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNOW.Location = New System.Drawing.Point(10, 416)
        Me.fraNOW.Name = "fraNOW"
        Me.fraNOW.Size = New System.Drawing.Size(517, 136)
        Me.fraNOW.TabIndex = 1469
        Me.fraNOW.TabStop = False
        Me.fraNOW.Text = "NOW Export fields"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 69)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 14)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Pay Point Code"
        '
        'txtNOWPayPointCode
        '
        Me.txtNOWPayPointCode.Location = New System.Drawing.Point(121, 66)
        Me.txtNOWPayPointCode.MaxLength = 4
        Me.txtNOWPayPointCode.Name = "txtNOWPayPointCode"
        Me.txtNOWPayPointCode.Size = New System.Drawing.Size(67, 20)
        Me.txtNOWPayPointCode.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(290, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 14)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Scheme Indicator"
        '
        'txtNOWSchemeIndicator
        '
        Me.txtNOWSchemeIndicator.Location = New System.Drawing.Point(390, 99)
        Me.txtNOWSchemeIndicator.MaxLength = 3
        Me.txtNOWSchemeIndicator.Name = "txtNOWSchemeIndicator"
        Me.txtNOWSchemeIndicator.Size = New System.Drawing.Size(67, 20)
        Me.txtNOWSchemeIndicator.TabIndex = 26
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 14)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Employer Identifier"
        '
        'txtNOWEmployerIdentifier
        '
        Me.txtNOWEmployerIdentifier.Location = New System.Drawing.Point(121, 33)
        Me.txtNOWEmployerIdentifier.MaxLength = 4
        Me.txtNOWEmployerIdentifier.Name = "txtNOWEmployerIdentifier"
        Me.txtNOWEmployerIdentifier.Size = New System.Drawing.Size(67, 20)
        Me.txtNOWEmployerIdentifier.TabIndex = 22
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(290, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 14)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Scheme Category"
        '
        'txtNOWSchemeCategory
        '
        Me.txtNOWSchemeCategory.Location = New System.Drawing.Point(390, 66)
        Me.txtNOWSchemeCategory.MaxLength = 4
        Me.txtNOWSchemeCategory.Name = "txtNOWSchemeCategory"
        Me.txtNOWSchemeCategory.Size = New System.Drawing.Size(67, 20)
        Me.txtNOWSchemeCategory.TabIndex = 25
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(291, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 14)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Scheme"
        '
        'txtNOWScheme
        '
        Me.txtNOWScheme.Location = New System.Drawing.Point(390, 33)
        Me.txtNOWScheme.MaxLength = 4
        Me.txtNOWScheme.Name = "txtNOWScheme"
        Me.txtNOWScheme.Size = New System.Drawing.Size(67, 20)
        Me.txtNOWScheme.TabIndex = 24
        '
        'fraNEST
        '
        Me.fraNEST.Controls.Add(Me.Label100)
        Me.fraNEST.Controls.Add(Me.txtNESTEmployerRef)
        Me.fraNEST.Controls.Add(Me.Label10)
        Me.fraNEST.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNEST.Location = New System.Drawing.Point(10, 416)
        Me.fraNEST.Name = "fraNEST"
        Me.fraNEST.Size = New System.Drawing.Size(517, 136)
        Me.fraNEST.TabIndex = 1470
        Me.fraNEST.TabStop = False
        Me.fraNEST.Text = "NEST Export fields"
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label100.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label100.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label100.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label100.Location = New System.Drawing.Point(121, 38)
        Me.Label100.Name = "Label100"
        Me.Label100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label100.Size = New System.Drawing.Size(33, 19)
        Me.Label100.TabIndex = 618
        Me.Label100.Text = "EMP"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtNESTEmployerRef
        '
        Me.txtNESTEmployerRef.AcceptsReturn = True
        Me.txtNESTEmployerRef.BackColor = System.Drawing.SystemColors.Window
        Me.txtNESTEmployerRef.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNESTEmployerRef.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNESTEmployerRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNESTEmployerRef.Location = New System.Drawing.Point(159, 38)
        Me.txtNESTEmployerRef.MaxLength = 9
        Me.txtNESTEmployerRef.Name = "txtNESTEmployerRef"
        Me.txtNESTEmployerRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNESTEmployerRef.Size = New System.Drawing.Size(118, 20)
        Me.txtNESTEmployerRef.TabIndex = 20
        Me.txtNESTEmployerRef.Tag = ""
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(20, 39)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(95, 14)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Employer Identifier"
        '
        'cboBeneficiaryType
        '
        Me.cboBeneficiaryType.BackColor = System.Drawing.SystemColors.Window
        Me.cboBeneficiaryType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBeneficiaryType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBeneficiaryType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBeneficiaryType.Location = New System.Drawing.Point(332, 56)
        Me.cboBeneficiaryType.MaxLength = 6
        Me.cboBeneficiaryType.Name = "cboBeneficiaryType"
        Me.cboBeneficiaryType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBeneficiaryType.Size = New System.Drawing.Size(192, 22)
        Me.cboBeneficiaryType.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(235, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(91, 17)
        Me.Label2.TabIndex = 1467
        Me.Label2.Text = "Beneficiary Type"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkDefaultBeneficiaries
        '
        Me.chkDefaultBeneficiaries.BackColor = System.Drawing.SystemColors.Control
        Me.chkDefaultBeneficiaries.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDefaultBeneficiaries.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDefaultBeneficiaries.Enabled = False
        Me.chkDefaultBeneficiaries.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDefaultBeneficiaries.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDefaultBeneficiaries.Location = New System.Drawing.Point(235, 100)
        Me.chkDefaultBeneficiaries.Name = "chkDefaultBeneficiaries"
        Me.chkDefaultBeneficiaries.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDefaultBeneficiaries.Size = New System.Drawing.Size(112, 18)
        Me.chkDefaultBeneficiaries.TabIndex = 4
        Me.chkDefaultBeneficiaries.Text = "Default"
        Me.chkDefaultBeneficiaries.UseVisualStyleBackColor = False
        '
        'chkPension
        '
        Me.chkPension.BackColor = System.Drawing.SystemColors.Control
        Me.chkPension.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPension.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPension.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPension.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPension.Location = New System.Drawing.Point(235, 82)
        Me.chkPension.Name = "chkPension"
        Me.chkPension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPension.Size = New System.Drawing.Size(112, 18)
        Me.chkPension.TabIndex = 3
        Me.chkPension.Text = "Pension"
        Me.chkPension.UseVisualStyleBackColor = False
        '
        'fraBankDetails
        '
        Me.fraBankDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fraBankDetails.Controls.Add(Me.cmdAddBank)
        Me.fraBankDetails.Controls.Add(Me.cboBankSortCode)
        Me.fraBankDetails.Controls.Add(Me.txtAccountNumber)
        Me.fraBankDetails.Controls.Add(Me.lblBankName)
        Me.fraBankDetails.Controls.Add(Me.lblBankBranch)
        Me.fraBankDetails.Controls.Add(Me._lblFormLabel_11)
        Me.fraBankDetails.Controls.Add(Me._lblFormLabel_12)
        Me.fraBankDetails.Controls.Add(Me._lblFormLabel_13)
        Me.fraBankDetails.Controls.Add(Me._lblFormLabel_14)
        Me.fraBankDetails.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBankDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBankDetails.Location = New System.Drawing.Point(235, 292)
        Me.fraBankDetails.Name = "fraBankDetails"
        Me.fraBankDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBankDetails.Size = New System.Drawing.Size(293, 113)
        Me.fraBankDetails.TabIndex = 1465
        Me.fraBankDetails.TabStop = False
        Me.fraBankDetails.Text = "Bank Details"
        '
        'cmdAddBank
        '
        Me.cmdAddBank.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddBank.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddBank.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddBank.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddBank.Location = New System.Drawing.Point(197, 14)
        Me.cmdAddBank.Name = "cmdAddBank"
        Me.cmdAddBank.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddBank.Size = New System.Drawing.Size(89, 25)
        Me.cmdAddBank.TabIndex = 16
        Me.cmdAddBank.Text = "Add New Bank"
        Me.cmdAddBank.UseVisualStyleBackColor = False
        '
        'cboBankSortCode
        '
        Me.cboBankSortCode.BackColor = System.Drawing.SystemColors.Window
        Me.cboBankSortCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBankSortCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBankSortCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBankSortCode.Location = New System.Drawing.Point(96, 16)
        Me.cboBankSortCode.MaxLength = 6
        Me.cboBankSortCode.Name = "cboBankSortCode"
        Me.cboBankSortCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBankSortCode.Size = New System.Drawing.Size(97, 22)
        Me.cboBankSortCode.TabIndex = 15
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.AcceptsReturn = True
        Me.txtAccountNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtAccountNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAccountNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccountNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAccountNumber.Location = New System.Drawing.Point(96, 88)
        Me.txtAccountNumber.MaxLength = 15
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAccountNumber.Size = New System.Drawing.Size(137, 20)
        Me.txtAccountNumber.TabIndex = 19
        '
        'lblBankName
        '
        Me.lblBankName.BackColor = System.Drawing.SystemColors.Window
        Me.lblBankName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBankName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBankName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBankName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBankName.Location = New System.Drawing.Point(96, 40)
        Me.lblBankName.Name = "lblBankName"
        Me.lblBankName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBankName.Size = New System.Drawing.Size(181, 19)
        Me.lblBankName.TabIndex = 17
        '
        'lblBankBranch
        '
        Me.lblBankBranch.BackColor = System.Drawing.SystemColors.Window
        Me.lblBankBranch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBankBranch.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBankBranch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBankBranch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBankBranch.Location = New System.Drawing.Point(96, 64)
        Me.lblBankBranch.Name = "lblBankBranch"
        Me.lblBankBranch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBankBranch.Size = New System.Drawing.Size(181, 19)
        Me.lblBankBranch.TabIndex = 18
        '
        '_lblFormLabel_11
        '
        Me._lblFormLabel_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_11.Location = New System.Drawing.Point(3, 17)
        Me._lblFormLabel_11.Name = "_lblFormLabel_11"
        Me._lblFormLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_11.Size = New System.Drawing.Size(83, 17)
        Me._lblFormLabel_11.TabIndex = 213
        Me._lblFormLabel_11.Text = "Bank Sort Code"
        Me._lblFormLabel_11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_12
        '
        Me._lblFormLabel_12.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_12.Location = New System.Drawing.Point(3, 41)
        Me._lblFormLabel_12.Name = "_lblFormLabel_12"
        Me._lblFormLabel_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_12.Size = New System.Drawing.Size(76, 17)
        Me._lblFormLabel_12.TabIndex = 212
        Me._lblFormLabel_12.Text = "Bank Name"
        '
        '_lblFormLabel_13
        '
        Me._lblFormLabel_13.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_13.Location = New System.Drawing.Point(3, 64)
        Me._lblFormLabel_13.Name = "_lblFormLabel_13"
        Me._lblFormLabel_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_13.Size = New System.Drawing.Size(76, 17)
        Me._lblFormLabel_13.TabIndex = 211
        Me._lblFormLabel_13.Text = "Bank Branch"
        '
        '_lblFormLabel_14
        '
        Me._lblFormLabel_14.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_14.Location = New System.Drawing.Point(3, 88)
        Me._lblFormLabel_14.Name = "_lblFormLabel_14"
        Me._lblFormLabel_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_14.Size = New System.Drawing.Size(89, 17)
        Me._lblFormLabel_14.TabIndex = 210
        Me._lblFormLabel_14.Text = "Account Number"
        Me._lblFormLabel_14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtEmail
        '
        Me.txtEmail.AcceptsReturn = True
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmail.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmail.Location = New System.Drawing.Point(332, 151)
        Me.txtEmail.MaxLength = 250
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmail.Size = New System.Drawing.Size(193, 20)
        Me.txtEmail.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(235, 154)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(91, 17)
        Me.Label7.TabIndex = 1463
        Me.Label7.Text = "Email"
        '
        'txtPostcode
        '
        Me.txtPostcode.Location = New System.Drawing.Point(332, 266)
        Me.txtPostcode.MaxLength = 8
        Me.txtPostcode.Name = "txtPostcode"
        Me.txtPostcode.Size = New System.Drawing.Size(89, 20)
        Me.txtPostcode.TabIndex = 13
        '
        'txtCompanyAddress4
        '
        Me.txtCompanyAddress4.Location = New System.Drawing.Point(332, 245)
        Me.txtCompanyAddress4.MaxLength = 35
        Me.txtCompanyAddress4.Name = "txtCompanyAddress4"
        Me.txtCompanyAddress4.Size = New System.Drawing.Size(193, 20)
        Me.txtCompanyAddress4.TabIndex = 12
        '
        'txtCompanyAddress3
        '
        Me.txtCompanyAddress3.Location = New System.Drawing.Point(332, 223)
        Me.txtCompanyAddress3.MaxLength = 35
        Me.txtCompanyAddress3.Name = "txtCompanyAddress3"
        Me.txtCompanyAddress3.Size = New System.Drawing.Size(193, 20)
        Me.txtCompanyAddress3.TabIndex = 11
        '
        'txtCompanyAddress2
        '
        Me.txtCompanyAddress2.Location = New System.Drawing.Point(332, 202)
        Me.txtCompanyAddress2.MaxLength = 35
        Me.txtCompanyAddress2.Name = "txtCompanyAddress2"
        Me.txtCompanyAddress2.Size = New System.Drawing.Size(193, 20)
        Me.txtCompanyAddress2.TabIndex = 10
        '
        'txtCompanyAddress1
        '
        Me.txtCompanyAddress1.Location = New System.Drawing.Point(332, 180)
        Me.txtCompanyAddress1.MaxLength = 35
        Me.txtCompanyAddress1.Name = "txtCompanyAddress1"
        Me.txtCompanyAddress1.Size = New System.Drawing.Size(193, 20)
        Me.txtCompanyAddress1.TabIndex = 9
        '
        '_lblFormLabel_2
        '
        Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_2.Location = New System.Drawing.Point(235, 266)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(91, 17)
        Me._lblFormLabel_2.TabIndex = 260
        Me._lblFormLabel_2.Text = "PostCode"
        '
        '_lblFormLabel_1
        '
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_1.Location = New System.Drawing.Point(235, 183)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(91, 17)
        Me._lblFormLabel_1.TabIndex = 259
        Me._lblFormLabel_1.Text = "Address"
        '
        'lstBeneficiaries
        '
        Me.lstBeneficiaries.BackColor = System.Drawing.SystemColors.Window
        Me.lstBeneficiaries.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstBeneficiaries.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstBeneficiaries.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstBeneficiaries.ItemHeight = 14
        Me.lstBeneficiaries.Location = New System.Drawing.Point(4, 32)
        Me.lstBeneficiaries.Name = "lstBeneficiaries"
        Me.lstBeneficiaries.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstBeneficiaries.Size = New System.Drawing.Size(225, 368)
        Me.lstBeneficiaries.TabIndex = 0
        '
        'txtBeneficiary
        '
        Me.txtBeneficiary.AcceptsReturn = True
        Me.txtBeneficiary.BackColor = System.Drawing.SystemColors.Window
        Me.txtBeneficiary.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBeneficiary.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBeneficiary.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBeneficiary.Location = New System.Drawing.Point(331, 30)
        Me.txtBeneficiary.MaxLength = 0
        Me.txtBeneficiary.Name = "txtBeneficiary"
        Me.txtBeneficiary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBeneficiary.Size = New System.Drawing.Size(193, 20)
        Me.txtBeneficiary.TabIndex = 1
        '
        'txtTelephone
        '
        Me.txtTelephone.AcceptsReturn = True
        Me.txtTelephone.BackColor = System.Drawing.SystemColors.Window
        Me.txtTelephone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTelephone.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelephone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTelephone.Location = New System.Drawing.Point(332, 125)
        Me.txtTelephone.MaxLength = 15
        Me.txtTelephone.Name = "txtTelephone"
        Me.txtTelephone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTelephone.Size = New System.Drawing.Size(193, 20)
        Me.txtTelephone.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(237, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(91, 17)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Beneficiary"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(235, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(91, 17)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Telephone"
        '
        'fraBenType
        '
        Me.fraBenType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBenType.Location = New System.Drawing.Point(10, 416)
        Me.fraBenType.Name = "fraBenType"
        Me.fraBenType.Size = New System.Drawing.Size(517, 136)
        Me.fraBenType.TabIndex = 1468
        Me.fraBenType.TabStop = False
        Me.fraBenType.Text = "Beneficiary Type fields"
        '
        'cmdUndo
        '
        Me.cmdUndo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUndo.CausesValidation = False
        Me.cmdUndo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUndo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUndo.Location = New System.Drawing.Point(337, 582)
        Me.cmdUndo.Name = "cmdUndo"
        Me.cmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUndo.Size = New System.Drawing.Size(68, 33)
        Me.cmdUndo.TabIndex = 29
        Me.cmdUndo.Text = "&Undo"
        Me.cmdUndo.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.CausesValidation = False
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(263, 582)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(68, 33)
        Me.cmdDelete.TabIndex = 28
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdAddNew
        '
        Me.cmdAddNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddNew.CausesValidation = False
        Me.cmdAddNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddNew.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddNew.Location = New System.Drawing.Point(189, 582)
        Me.cmdAddNew.Name = "cmdAddNew"
        Me.cmdAddNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddNew.Size = New System.Drawing.Size(68, 33)
        Me.cmdAddNew.TabIndex = 27
        Me.cmdAddNew.Text = "&Add New"
        Me.cmdAddNew.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(488, 582)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(66, 33)
        Me.cmdSave.TabIndex = 31
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.CausesValidation = False
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(412, 582)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(70, 33)
        Me.cmdClose.TabIndex = 30
        Me.cmdClose.Text = "C&lose"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'frmBeneficiaries
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(566, 627)
        Me.Controls.Add(Me.cmdUndo)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdAddNew)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.fraBeneficiaries)
        Me.Name = "frmBeneficiaries"
        Me.Text = "Beneficiaries"
        Me.fraBeneficiaries.ResumeLayout(False)
        Me.fraBeneficiaries.PerformLayout()
        Me.fraNOW.ResumeLayout(False)
        Me.fraNOW.PerformLayout()
        Me.fraNEST.ResumeLayout(False)
        Me.fraNEST.PerformLayout()
        Me.fraBankDetails.ResumeLayout(False)
        Me.fraBankDetails.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
