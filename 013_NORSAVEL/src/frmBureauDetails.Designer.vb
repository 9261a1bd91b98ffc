<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmBureauDetails
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents txtBacsNo As System.Windows.Forms.TextBox
    Public WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Public WithEvents txtFax As System.Windows.Forms.TextBox
    Public WithEvents txtTelephone As System.Windows.Forms.TextBox
    Public WithEvents txtSurname As System.Windows.Forms.TextBox
    Public WithEvents txtForename As System.Windows.Forms.TextBox
    Public WithEvents cboTitle As System.Windows.Forms.ComboBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents fraFBI As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdAddNew = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdUndo = New System.Windows.Forms.Button()
        Me.fraFBI = New System.Windows.Forms.GroupBox()
        Me.cmdInvoiceLogoBrowse = New System.Windows.Forms.Button()
        Me.txtInvoiceLogo = New System.Windows.Forms.TextBox()
        Me.imgInvoiceLogo = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnEmailConfigureCompanyMessage = New System.Windows.Forms.Button()
        Me.btnEmailConfigureMessage = New System.Windows.Forms.Button()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtFooter = New System.Windows.Forms.TextBox()
        Me.lblFooter = New System.Windows.Forms.Label()
        Me.txtSignature = New System.Windows.Forms.TextBox()
        Me.lblSignature = New System.Windows.Forms.Label()
        Me.txtWorkTimes = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtWebsiteAddress = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cmdLogoBrowse = New System.Windows.Forms.Button()
        Me.txtLogo = New System.Windows.Forms.TextBox()
        Me.imgLogo = New System.Windows.Forms.PictureBox()
        Me.lblLogo = New System.Windows.Forms.Label()
        Me.txtCountry = New System.Windows.Forms.TextBox()
        Me.txtPostcode = New System.Windows.Forms.TextBox()
        Me.txtCompanyAddress4 = New System.Windows.Forms.TextBox()
        Me.txtCompanyAddress3 = New System.Windows.Forms.TextBox()
        Me.txtCompanyAddress2 = New System.Windows.Forms.TextBox()
        Me.txtCompanyAddress1 = New System.Windows.Forms.TextBox()
        Me._lblFormLabel_2 = New System.Windows.Forms.Label()
        Me._lblFormLabel_1 = New System.Windows.Forms.Label()
        Me._lblFormLabel_28 = New System.Windows.Forms.Label()
        Me.lstBureau = New System.Windows.Forms.ListBox()
        Me.txtBacsNo = New System.Windows.Forms.TextBox()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.txtTelephone = New System.Windows.Forms.TextBox()
        Me.txtSurname = New System.Windows.Forms.TextBox()
        Me.txtForename = New System.Windows.Forms.TextBox()
        Me.cboTitle = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtInvoiceSuffix = New System.Windows.Forms.TextBox()
        Me.txtInvoiceSeed = New System.Windows.Forms.TextBox()
        Me.txtInvoicePrefix = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dlgBrowseOpen = New System.Windows.Forms.OpenFileDialog()
        Me.grpInvoicing = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtInvoiceVATRegNo = New System.Windows.Forms.TextBox()
        Me.txtInvoicePaymentMessage = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtInvoiceFooter = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.fraFBI.SuspendLayout()
        CType(Me.imgInvoiceLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpInvoicing.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(993, 408)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(66, 33)
        Me.cmdSave.TabIndex = 24
        Me.cmdSave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save all changes")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.CausesValidation = False
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(917, 408)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(70, 33)
        Me.cmdClose.TabIndex = 23
        Me.cmdClose.Text = "C&lose"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the form")
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdAddNew
        '
        Me.cmdAddNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddNew.CausesValidation = False
        Me.cmdAddNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddNew.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddNew.Location = New System.Drawing.Point(694, 408)
        Me.cmdAddNew.Name = "cmdAddNew"
        Me.cmdAddNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddNew.Size = New System.Drawing.Size(68, 33)
        Me.cmdAddNew.TabIndex = 20
        Me.cmdAddNew.Text = "&Add New"
        Me.ToolTip1.SetToolTip(Me.cmdAddNew, "Close the form")
        Me.cmdAddNew.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.CausesValidation = False
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(768, 408)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(68, 33)
        Me.cmdDelete.TabIndex = 21
        Me.cmdDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.cmdDelete, "Close the form")
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdUndo
        '
        Me.cmdUndo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUndo.CausesValidation = False
        Me.cmdUndo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUndo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUndo.Location = New System.Drawing.Point(842, 408)
        Me.cmdUndo.Name = "cmdUndo"
        Me.cmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUndo.Size = New System.Drawing.Size(68, 33)
        Me.cmdUndo.TabIndex = 22
        Me.cmdUndo.Text = "&Undo"
        Me.ToolTip1.SetToolTip(Me.cmdUndo, "Close the form")
        Me.cmdUndo.UseVisualStyleBackColor = False
        '
        'fraFBI
        '
        Me.fraFBI.BackColor = System.Drawing.SystemColors.Control
        Me.fraFBI.Controls.Add(Me.cmdInvoiceLogoBrowse)
        Me.fraFBI.Controls.Add(Me.txtInvoiceLogo)
        Me.fraFBI.Controls.Add(Me.imgInvoiceLogo)
        Me.fraFBI.Controls.Add(Me.Label15)
        Me.fraFBI.Controls.Add(Me.btnEmailConfigureCompanyMessage)
        Me.fraFBI.Controls.Add(Me.btnEmailConfigureMessage)
        Me.fraFBI.Controls.Add(Me.txtEmail)
        Me.fraFBI.Controls.Add(Me.Label7)
        Me.fraFBI.Controls.Add(Me.txtFooter)
        Me.fraFBI.Controls.Add(Me.lblFooter)
        Me.fraFBI.Controls.Add(Me.txtSignature)
        Me.fraFBI.Controls.Add(Me.lblSignature)
        Me.fraFBI.Controls.Add(Me.txtWorkTimes)
        Me.fraFBI.Controls.Add(Me.Label31)
        Me.fraFBI.Controls.Add(Me.txtWebsiteAddress)
        Me.fraFBI.Controls.Add(Me.Label29)
        Me.fraFBI.Controls.Add(Me.cmdLogoBrowse)
        Me.fraFBI.Controls.Add(Me.txtLogo)
        Me.fraFBI.Controls.Add(Me.imgLogo)
        Me.fraFBI.Controls.Add(Me.lblLogo)
        Me.fraFBI.Controls.Add(Me.txtCountry)
        Me.fraFBI.Controls.Add(Me.txtPostcode)
        Me.fraFBI.Controls.Add(Me.txtCompanyAddress4)
        Me.fraFBI.Controls.Add(Me.txtCompanyAddress3)
        Me.fraFBI.Controls.Add(Me.txtCompanyAddress2)
        Me.fraFBI.Controls.Add(Me.txtCompanyAddress1)
        Me.fraFBI.Controls.Add(Me._lblFormLabel_2)
        Me.fraFBI.Controls.Add(Me._lblFormLabel_1)
        Me.fraFBI.Controls.Add(Me._lblFormLabel_28)
        Me.fraFBI.Controls.Add(Me.lstBureau)
        Me.fraFBI.Controls.Add(Me.txtBacsNo)
        Me.fraFBI.Controls.Add(Me.txtCompanyName)
        Me.fraFBI.Controls.Add(Me.txtFax)
        Me.fraFBI.Controls.Add(Me.txtTelephone)
        Me.fraFBI.Controls.Add(Me.txtSurname)
        Me.fraFBI.Controls.Add(Me.txtForename)
        Me.fraFBI.Controls.Add(Me.cboTitle)
        Me.fraFBI.Controls.Add(Me.Label5)
        Me.fraFBI.Controls.Add(Me.Label1)
        Me.fraFBI.Controls.Add(Me.Label8)
        Me.fraFBI.Controls.Add(Me.Label6)
        Me.fraFBI.Controls.Add(Me.Label4)
        Me.fraFBI.Controls.Add(Me.Label3)
        Me.fraFBI.Controls.Add(Me.Label2)
        Me.fraFBI.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraFBI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraFBI.Location = New System.Drawing.Point(8, 8)
        Me.fraFBI.Name = "fraFBI"
        Me.fraFBI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraFBI.Size = New System.Drawing.Size(1058, 390)
        Me.fraFBI.TabIndex = 9
        Me.fraFBI.TabStop = False
        Me.fraFBI.Text = "Bureau Contact"
        '
        'cmdInvoiceLogoBrowse
        '
        Me.cmdInvoiceLogoBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInvoiceLogoBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInvoiceLogoBrowse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInvoiceLogoBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInvoiceLogoBrowse.Location = New System.Drawing.Point(661, 215)
        Me.cmdInvoiceLogoBrowse.Name = "cmdInvoiceLogoBrowse"
        Me.cmdInvoiceLogoBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInvoiceLogoBrowse.Size = New System.Drawing.Size(54, 25)
        Me.cmdInvoiceLogoBrowse.TabIndex = 1468
        Me.cmdInvoiceLogoBrowse.Text = "&Browse"
        Me.cmdInvoiceLogoBrowse.UseVisualStyleBackColor = False
        '
        'txtInvoiceLogo
        '
        Me.txtInvoiceLogo.AcceptsReturn = True
        Me.txtInvoiceLogo.BackColor = System.Drawing.SystemColors.Window
        Me.txtInvoiceLogo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInvoiceLogo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvoiceLogo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceLogo.Location = New System.Drawing.Point(532, 217)
        Me.txtInvoiceLogo.MaxLength = 0
        Me.txtInvoiceLogo.Name = "txtInvoiceLogo"
        Me.txtInvoiceLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInvoiceLogo.Size = New System.Drawing.Size(129, 20)
        Me.txtInvoiceLogo.TabIndex = 1467
        '
        'imgInvoiceLogo
        '
        Me.imgInvoiceLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.imgInvoiceLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgInvoiceLogo.Location = New System.Drawing.Point(718, 205)
        Me.imgInvoiceLogo.Name = "imgInvoiceLogo"
        Me.imgInvoiceLogo.Size = New System.Drawing.Size(41, 41)
        Me.imgInvoiceLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgInvoiceLogo.TabIndex = 1470
        Me.imgInvoiceLogo.TabStop = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(529, 197)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(100, 17)
        Me.Label15.TabIndex = 1469
        Me.Label15.Text = "Invoice Logo"
        '
        'btnEmailConfigureCompanyMessage
        '
        Me.btnEmailConfigureCompanyMessage.Location = New System.Drawing.Point(532, 314)
        Me.btnEmailConfigureCompanyMessage.Name = "btnEmailConfigureCompanyMessage"
        Me.btnEmailConfigureCompanyMessage.Size = New System.Drawing.Size(210, 23)
        Me.btnEmailConfigureCompanyMessage.TabIndex = 1466
        Me.btnEmailConfigureCompanyMessage.Text = "Configure Company Email Message"
        Me.btnEmailConfigureCompanyMessage.UseVisualStyleBackColor = True
        '
        'btnEmailConfigureMessage
        '
        Me.btnEmailConfigureMessage.Location = New System.Drawing.Point(532, 343)
        Me.btnEmailConfigureMessage.Name = "btnEmailConfigureMessage"
        Me.btnEmailConfigureMessage.Size = New System.Drawing.Size(210, 23)
        Me.btnEmailConfigureMessage.TabIndex = 1465
        Me.btnEmailConfigureMessage.Text = "Configure Employee Email Message"
        Me.btnEmailConfigureMessage.UseVisualStyleBackColor = True
        '
        'txtEmail
        '
        Me.txtEmail.AcceptsReturn = True
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmail.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmail.Location = New System.Drawing.Point(316, 198)
        Me.txtEmail.MaxLength = 250
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmail.Size = New System.Drawing.Size(193, 20)
        Me.txtEmail.TabIndex = 1464
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(236, 194)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(74, 20)
        Me.Label7.TabIndex = 1463
        Me.Label7.Text = "Email"
        '
        'txtFooter
        '
        Me.txtFooter.Location = New System.Drawing.Point(532, 103)
        Me.txtFooter.MaxLength = 250
        Me.txtFooter.Multiline = True
        Me.txtFooter.Name = "txtFooter"
        Me.txtFooter.Size = New System.Drawing.Size(222, 33)
        Me.txtFooter.TabIndex = 16
        '
        'lblFooter
        '
        Me.lblFooter.BackColor = System.Drawing.SystemColors.Control
        Me.lblFooter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFooter.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFooter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFooter.Location = New System.Drawing.Point(529, 86)
        Me.lblFooter.Name = "lblFooter"
        Me.lblFooter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFooter.Size = New System.Drawing.Size(113, 14)
        Me.lblFooter.TabIndex = 1462
        Me.lblFooter.Text = "Footer"
        '
        'txtSignature
        '
        Me.txtSignature.Location = New System.Drawing.Point(532, 46)
        Me.txtSignature.Multiline = True
        Me.txtSignature.Name = "txtSignature"
        Me.txtSignature.Size = New System.Drawing.Size(222, 37)
        Me.txtSignature.TabIndex = 15
        '
        'lblSignature
        '
        Me.lblSignature.BackColor = System.Drawing.SystemColors.Control
        Me.lblSignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSignature.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSignature.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSignature.Location = New System.Drawing.Point(529, 31)
        Me.lblSignature.Name = "lblSignature"
        Me.lblSignature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSignature.Size = New System.Drawing.Size(113, 14)
        Me.lblSignature.TabIndex = 1460
        Me.lblSignature.Text = "Signature"
        '
        'txtWorkTimes
        '
        Me.txtWorkTimes.AcceptsReturn = True
        Me.txtWorkTimes.BackColor = System.Drawing.SystemColors.Window
        Me.txtWorkTimes.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWorkTimes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWorkTimes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWorkTimes.Location = New System.Drawing.Point(316, 222)
        Me.txtWorkTimes.MaxLength = 250
        Me.txtWorkTimes.Name = "txtWorkTimes"
        Me.txtWorkTimes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWorkTimes.Size = New System.Drawing.Size(193, 20)
        Me.txtWorkTimes.TabIndex = 8
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(236, 220)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(121, 17)
        Me.Label31.TabIndex = 1458
        Me.Label31.Text = "Work Times"
        '
        'txtWebsiteAddress
        '
        Me.txtWebsiteAddress.AcceptsReturn = True
        Me.txtWebsiteAddress.BackColor = System.Drawing.SystemColors.Window
        Me.txtWebsiteAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWebsiteAddress.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWebsiteAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWebsiteAddress.Location = New System.Drawing.Point(316, 175)
        Me.txtWebsiteAddress.MaxLength = 250
        Me.txtWebsiteAddress.Name = "txtWebsiteAddress"
        Me.txtWebsiteAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWebsiteAddress.Size = New System.Drawing.Size(193, 20)
        Me.txtWebsiteAddress.TabIndex = 7
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(236, 168)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(74, 20)
        Me.Label29.TabIndex = 1456
        Me.Label29.Text = "Website"
        '
        'cmdLogoBrowse
        '
        Me.cmdLogoBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLogoBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLogoBrowse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLogoBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLogoBrowse.Location = New System.Drawing.Point(661, 163)
        Me.cmdLogoBrowse.Name = "cmdLogoBrowse"
        Me.cmdLogoBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLogoBrowse.Size = New System.Drawing.Size(54, 25)
        Me.cmdLogoBrowse.TabIndex = 18
        Me.cmdLogoBrowse.Text = "&Browse"
        Me.cmdLogoBrowse.UseVisualStyleBackColor = False
        '
        'txtLogo
        '
        Me.txtLogo.AcceptsReturn = True
        Me.txtLogo.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogo.Location = New System.Drawing.Point(532, 165)
        Me.txtLogo.MaxLength = 0
        Me.txtLogo.Name = "txtLogo"
        Me.txtLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogo.Size = New System.Drawing.Size(129, 20)
        Me.txtLogo.TabIndex = 17
        '
        'imgLogo
        '
        Me.imgLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.imgLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgLogo.Location = New System.Drawing.Point(718, 153)
        Me.imgLogo.Name = "imgLogo"
        Me.imgLogo.Size = New System.Drawing.Size(41, 41)
        Me.imgLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgLogo.TabIndex = 319
        Me.imgLogo.TabStop = False
        '
        'lblLogo
        '
        Me.lblLogo.BackColor = System.Drawing.SystemColors.Control
        Me.lblLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLogo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogo.Location = New System.Drawing.Point(529, 145)
        Me.lblLogo.Name = "lblLogo"
        Me.lblLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLogo.Size = New System.Drawing.Size(100, 17)
        Me.lblLogo.TabIndex = 318
        Me.lblLogo.Text = "Payslip Logo"
        '
        'txtCountry
        '
        Me.txtCountry.AcceptsReturn = True
        Me.txtCountry.Location = New System.Drawing.Point(416, 350)
        Me.txtCountry.MaxLength = 9
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.Size = New System.Drawing.Size(76, 20)
        Me.txtCountry.TabIndex = 14
        '
        'txtPostcode
        '
        Me.txtPostcode.Location = New System.Drawing.Point(315, 350)
        Me.txtPostcode.MaxLength = 8
        Me.txtPostcode.Name = "txtPostcode"
        Me.txtPostcode.Size = New System.Drawing.Size(89, 20)
        Me.txtPostcode.TabIndex = 13
        '
        'txtCompanyAddress4
        '
        Me.txtCompanyAddress4.Location = New System.Drawing.Point(316, 312)
        Me.txtCompanyAddress4.MaxLength = 35
        Me.txtCompanyAddress4.Name = "txtCompanyAddress4"
        Me.txtCompanyAddress4.Size = New System.Drawing.Size(193, 20)
        Me.txtCompanyAddress4.TabIndex = 12
        '
        'txtCompanyAddress3
        '
        Me.txtCompanyAddress3.Location = New System.Drawing.Point(316, 290)
        Me.txtCompanyAddress3.MaxLength = 35
        Me.txtCompanyAddress3.Name = "txtCompanyAddress3"
        Me.txtCompanyAddress3.Size = New System.Drawing.Size(193, 20)
        Me.txtCompanyAddress3.TabIndex = 11
        '
        'txtCompanyAddress2
        '
        Me.txtCompanyAddress2.Location = New System.Drawing.Point(316, 269)
        Me.txtCompanyAddress2.MaxLength = 35
        Me.txtCompanyAddress2.Name = "txtCompanyAddress2"
        Me.txtCompanyAddress2.Size = New System.Drawing.Size(193, 20)
        Me.txtCompanyAddress2.TabIndex = 10
        '
        'txtCompanyAddress1
        '
        Me.txtCompanyAddress1.Location = New System.Drawing.Point(316, 247)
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
        Me._lblFormLabel_2.Location = New System.Drawing.Point(312, 333)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(89, 17)
        Me._lblFormLabel_2.TabIndex = 260
        Me._lblFormLabel_2.Text = "UK Post Code"
        '
        '_lblFormLabel_1
        '
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_1.Location = New System.Drawing.Point(236, 243)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(73, 17)
        Me._lblFormLabel_1.TabIndex = 259
        Me._lblFormLabel_1.Text = "Address"
        '
        '_lblFormLabel_28
        '
        Me._lblFormLabel_28.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_28.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_28.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_28.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_28.Location = New System.Drawing.Point(413, 333)
        Me._lblFormLabel_28.Name = "_lblFormLabel_28"
        Me._lblFormLabel_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_28.Size = New System.Drawing.Size(73, 17)
        Me._lblFormLabel_28.TabIndex = 258
        Me._lblFormLabel_28.Text = "Country"
        '
        'lstBureau
        '
        Me.lstBureau.BackColor = System.Drawing.SystemColors.Window
        Me.lstBureau.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstBureau.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstBureau.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstBureau.ItemHeight = 14
        Me.lstBureau.Location = New System.Drawing.Point(4, 32)
        Me.lstBureau.Name = "lstBureau"
        Me.lstBureau.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstBureau.Size = New System.Drawing.Size(225, 340)
        Me.lstBureau.TabIndex = 0
        '
        'txtBacsNo
        '
        Me.txtBacsNo.AcceptsReturn = True
        Me.txtBacsNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtBacsNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBacsNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBacsNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBacsNo.Location = New System.Drawing.Point(532, 269)
        Me.txtBacsNo.MaxLength = 6
        Me.txtBacsNo.Name = "txtBacsNo"
        Me.txtBacsNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBacsNo.Size = New System.Drawing.Size(177, 20)
        Me.txtBacsNo.TabIndex = 19
        '
        'txtCompanyName
        '
        Me.txtCompanyName.AcceptsReturn = True
        Me.txtCompanyName.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompanyName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompanyName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompanyName.Location = New System.Drawing.Point(316, 30)
        Me.txtCompanyName.MaxLength = 0
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompanyName.Size = New System.Drawing.Size(193, 20)
        Me.txtCompanyName.TabIndex = 1
        '
        'txtFax
        '
        Me.txtFax.AcceptsReturn = True
        Me.txtFax.BackColor = System.Drawing.SystemColors.Window
        Me.txtFax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFax.Location = New System.Drawing.Point(316, 150)
        Me.txtFax.MaxLength = 15
        Me.txtFax.Name = "txtFax"
        Me.txtFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFax.Size = New System.Drawing.Size(193, 20)
        Me.txtFax.TabIndex = 6
        '
        'txtTelephone
        '
        Me.txtTelephone.AcceptsReturn = True
        Me.txtTelephone.BackColor = System.Drawing.SystemColors.Window
        Me.txtTelephone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTelephone.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelephone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTelephone.Location = New System.Drawing.Point(316, 126)
        Me.txtTelephone.MaxLength = 15
        Me.txtTelephone.Name = "txtTelephone"
        Me.txtTelephone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTelephone.Size = New System.Drawing.Size(193, 20)
        Me.txtTelephone.TabIndex = 5
        '
        'txtSurname
        '
        Me.txtSurname.AcceptsReturn = True
        Me.txtSurname.BackColor = System.Drawing.SystemColors.Window
        Me.txtSurname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSurname.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSurname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSurname.Location = New System.Drawing.Point(316, 102)
        Me.txtSurname.MaxLength = 0
        Me.txtSurname.Name = "txtSurname"
        Me.txtSurname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSurname.Size = New System.Drawing.Size(193, 20)
        Me.txtSurname.TabIndex = 4
        '
        'txtForename
        '
        Me.txtForename.AcceptsReturn = True
        Me.txtForename.BackColor = System.Drawing.SystemColors.Window
        Me.txtForename.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtForename.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtForename.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtForename.Location = New System.Drawing.Point(316, 78)
        Me.txtForename.MaxLength = 0
        Me.txtForename.Name = "txtForename"
        Me.txtForename.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtForename.Size = New System.Drawing.Size(193, 20)
        Me.txtForename.TabIndex = 3
        '
        'cboTitle
        '
        Me.cboTitle.BackColor = System.Drawing.SystemColors.Window
        Me.cboTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTitle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTitle.Location = New System.Drawing.Point(316, 54)
        Me.cboTitle.Name = "cboTitle"
        Me.cboTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTitle.Size = New System.Drawing.Size(121, 22)
        Me.cboTitle.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(529, 250)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(173, 16)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Bureau Bacs Number"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(236, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(73, 17)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Bureau Name"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(236, 145)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(65, 17)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Fax"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(236, 122)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(57, 17)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Telephone"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(236, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(73, 17)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Surname"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(236, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(73, 17)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Forename"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(236, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(73, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Title"
        '
        'txtInvoiceSuffix
        '
        Me.txtInvoiceSuffix.AcceptsReturn = True
        Me.txtInvoiceSuffix.BackColor = System.Drawing.SystemColors.Window
        Me.txtInvoiceSuffix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInvoiceSuffix.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvoiceSuffix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceSuffix.Location = New System.Drawing.Point(177, 38)
        Me.txtInvoiceSuffix.MaxLength = 6
        Me.txtInvoiceSuffix.Name = "txtInvoiceSuffix"
        Me.txtInvoiceSuffix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInvoiceSuffix.Size = New System.Drawing.Size(70, 20)
        Me.txtInvoiceSuffix.TabIndex = 1472
        '
        'txtInvoiceSeed
        '
        Me.txtInvoiceSeed.AcceptsReturn = True
        Me.txtInvoiceSeed.BackColor = System.Drawing.SystemColors.Window
        Me.txtInvoiceSeed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInvoiceSeed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvoiceSeed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceSeed.Location = New System.Drawing.Point(101, 38)
        Me.txtInvoiceSeed.MaxLength = 6
        Me.txtInvoiceSeed.Name = "txtInvoiceSeed"
        Me.txtInvoiceSeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInvoiceSeed.Size = New System.Drawing.Size(70, 20)
        Me.txtInvoiceSeed.TabIndex = 1471
        '
        'txtInvoicePrefix
        '
        Me.txtInvoicePrefix.AcceptsReturn = True
        Me.txtInvoicePrefix.BackColor = System.Drawing.SystemColors.Window
        Me.txtInvoicePrefix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInvoicePrefix.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvoicePrefix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoicePrefix.Location = New System.Drawing.Point(21, 38)
        Me.txtInvoicePrefix.MaxLength = 6
        Me.txtInvoicePrefix.Name = "txtInvoicePrefix"
        Me.txtInvoicePrefix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInvoicePrefix.Size = New System.Drawing.Size(70, 20)
        Me.txtInvoicePrefix.TabIndex = 1470
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(98, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(74, 16)
        Me.Label11.TabIndex = 1469
        Me.Label11.Text = "Invoice Seed"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(174, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(74, 16)
        Me.Label10.TabIndex = 1468
        Me.Label10.Text = "Invoice Suffix"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(17, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(74, 16)
        Me.Label9.TabIndex = 1467
        Me.Label9.Text = "Invoice Prefix"
        '
        'grpInvoicing
        '
        Me.grpInvoicing.Controls.Add(Me.Label14)
        Me.grpInvoicing.Controls.Add(Me.txtInvoiceVATRegNo)
        Me.grpInvoicing.Controls.Add(Me.txtInvoicePaymentMessage)
        Me.grpInvoicing.Controls.Add(Me.Label13)
        Me.grpInvoicing.Controls.Add(Me.txtInvoiceFooter)
        Me.grpInvoicing.Controls.Add(Me.Label12)
        Me.grpInvoicing.Controls.Add(Me.txtInvoiceSuffix)
        Me.grpInvoicing.Controls.Add(Me.Label10)
        Me.grpInvoicing.Controls.Add(Me.txtInvoiceSeed)
        Me.grpInvoicing.Controls.Add(Me.Label9)
        Me.grpInvoicing.Controls.Add(Me.txtInvoicePrefix)
        Me.grpInvoicing.Controls.Add(Me.Label11)
        Me.grpInvoicing.Location = New System.Drawing.Point(777, 19)
        Me.grpInvoicing.Name = "grpInvoicing"
        Me.grpInvoicing.Size = New System.Drawing.Size(280, 371)
        Me.grpInvoicing.TabIndex = 25
        Me.grpInvoicing.TabStop = False
        Me.grpInvoicing.Text = "Invoicing"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(17, 323)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(74, 16)
        Me.Label14.TabIndex = 1477
        Me.Label14.Text = "VAT Reg No."
        '
        'txtInvoiceVATRegNo
        '
        Me.txtInvoiceVATRegNo.AcceptsReturn = True
        Me.txtInvoiceVATRegNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtInvoiceVATRegNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInvoiceVATRegNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvoiceVATRegNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceVATRegNo.Location = New System.Drawing.Point(21, 341)
        Me.txtInvoiceVATRegNo.MaxLength = 100
        Me.txtInvoiceVATRegNo.Name = "txtInvoiceVATRegNo"
        Me.txtInvoiceVATRegNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInvoiceVATRegNo.Size = New System.Drawing.Size(226, 20)
        Me.txtInvoiceVATRegNo.TabIndex = 1478
        '
        'txtInvoicePaymentMessage
        '
        Me.txtInvoicePaymentMessage.Location = New System.Drawing.Point(21, 210)
        Me.txtInvoicePaymentMessage.Multiline = True
        Me.txtInvoicePaymentMessage.Name = "txtInvoicePaymentMessage"
        Me.txtInvoicePaymentMessage.Size = New System.Drawing.Size(226, 105)
        Me.txtInvoicePaymentMessage.TabIndex = 1475
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(18, 195)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(134, 18)
        Me.Label13.TabIndex = 1476
        Me.Label13.Text = "Invoice Payment Message"
        '
        'txtInvoiceFooter
        '
        Me.txtInvoiceFooter.Location = New System.Drawing.Point(21, 82)
        Me.txtInvoiceFooter.Multiline = True
        Me.txtInvoiceFooter.Name = "txtInvoiceFooter"
        Me.txtInvoiceFooter.Size = New System.Drawing.Size(227, 105)
        Me.txtInvoiceFooter.TabIndex = 1473
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(18, 67)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(113, 14)
        Me.Label12.TabIndex = 1474
        Me.Label12.Text = "Invoice Footer"
        '
        'frmBureauDetails
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1078, 462)
        Me.Controls.Add(Me.grpInvoicing)
        Me.Controls.Add(Me.cmdUndo)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdAddNew)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.fraFBI)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBureauDetails"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bureau Details"
        Me.fraFBI.ResumeLayout(False)
        Me.fraFBI.PerformLayout()
        CType(Me.imgInvoiceLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpInvoicing.ResumeLayout(False)
        Me.grpInvoicing.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents lstBureau As System.Windows.Forms.ListBox
    Public WithEvents cmdAddNew As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents txtCountry As System.Windows.Forms.TextBox
    Friend WithEvents txtPostcode As System.Windows.Forms.TextBox
    Friend WithEvents txtCompanyAddress4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCompanyAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCompanyAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCompanyAddress1 As System.Windows.Forms.TextBox
    Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_28 As System.Windows.Forms.Label
    Public WithEvents cmdLogoBrowse As System.Windows.Forms.Button
    Public WithEvents txtLogo As System.Windows.Forms.TextBox
    Public WithEvents imgLogo As System.Windows.Forms.PictureBox
    Public WithEvents lblLogo As System.Windows.Forms.Label
    Public WithEvents txtWorkTimes As System.Windows.Forms.TextBox
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents txtWebsiteAddress As System.Windows.Forms.TextBox
    Public WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtFooter As System.Windows.Forms.TextBox
    Public WithEvents lblFooter As System.Windows.Forms.Label
    Friend WithEvents txtSignature As System.Windows.Forms.TextBox
    Public WithEvents lblSignature As System.Windows.Forms.Label
    Public WithEvents cmdUndo As System.Windows.Forms.Button
    Public WithEvents dlgBrowseOpen As System.Windows.Forms.OpenFileDialog
    Public WithEvents txtEmail As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnEmailConfigureMessage As System.Windows.Forms.Button
    Friend WithEvents btnEmailConfigureCompanyMessage As System.Windows.Forms.Button
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents txtInvoiceSuffix As System.Windows.Forms.TextBox
    Public WithEvents txtInvoiceSeed As System.Windows.Forms.TextBox
    Public WithEvents txtInvoicePrefix As System.Windows.Forms.TextBox
    Friend WithEvents grpInvoicing As System.Windows.Forms.GroupBox
    Friend WithEvents txtInvoicePaymentMessage As System.Windows.Forms.TextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtInvoiceFooter As System.Windows.Forms.TextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents txtInvoiceVATRegNo As System.Windows.Forms.TextBox
    Public WithEvents cmdInvoiceLogoBrowse As System.Windows.Forms.Button
    Public WithEvents txtInvoiceLogo As System.Windows.Forms.TextBox
    Public WithEvents imgInvoiceLogo As System.Windows.Forms.PictureBox
    Public WithEvents Label15 As System.Windows.Forms.Label
End Class
