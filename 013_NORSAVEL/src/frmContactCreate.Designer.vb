<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactCreate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.lblHeaderTitle = New System.Windows.Forms.Label
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.btnSaveAndClose = New System.Windows.Forms.Button
        Me.pnlHR = New System.Windows.Forms.Panel
        Me.btnClose = New System.Windows.Forms.Button
        Me.pnlContainer = New System.Windows.Forms.Panel
        Me.pnlNotification = New System.Windows.Forms.Panel
        Me.lnkNotificationClose = New System.Windows.Forms.LinkLabel
        Me.lnkNotificationDetails = New System.Windows.Forms.LinkLabel
        Me.lblNotificationDescription = New System.Windows.Forms.Label
        Me.label17 = New System.Windows.Forms.Label
        Me.lblFirstElement = New System.Windows.Forms.Label
        Me.panel1 = New System.Windows.Forms.Panel
        Me.txtstrSurname = New System.Windows.Forms.TextBox
        Me.label8 = New System.Windows.Forms.Label
        Me.cboContactType = New System.Windows.Forms.ComboBox
        Me.label2 = New System.Windows.Forms.Label
        Me.label15 = New System.Windows.Forms.Label
        Me.label10 = New System.Windows.Forms.Label
        Me.txtHomeEmail = New System.Windows.Forms.TextBox
        Me.txtstrAddress1 = New System.Windows.Forms.TextBox
        Me.txtMobileNumber = New System.Windows.Forms.TextBox
        Me.txtstrAddress2 = New System.Windows.Forms.TextBox
        Me.label16 = New System.Windows.Forms.Label
        Me.txtstrAddress3 = New System.Windows.Forms.TextBox
        Me.cboCountry = New System.Windows.Forms.ComboBox
        Me.txtstrAddress4 = New System.Windows.Forms.TextBox
        Me.label14 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.label13 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.cbolngFKLUTitle = New System.Windows.Forms.ComboBox
        Me.txtstrPostcode = New System.Windows.Forms.TextBox
        Me.txtstrForename = New System.Windows.Forms.TextBox
        Me.txtstrTelephoneNumber = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtWorkEmail = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlContainer.SuspendLayout()
        Me.pnlNotification.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.AutoSize = True
        Me.pnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.pnlHeader.Controls.Add(Me.lblHeaderTitle)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.MinimumSize = New System.Drawing.Size(60, 70)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(830, 70)
        Me.pnlHeader.TabIndex = 71
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(21, 16)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(220, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Company Contact"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnSaveAndClose)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 625)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(830, 80)
        Me.pnlFooter.TabIndex = 82
        '
        'btnSaveAndClose
        '
        Me.btnSaveAndClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveAndClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSaveAndClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSaveAndClose.FlatAppearance.BorderSize = 0
        Me.btnSaveAndClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveAndClose.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnSaveAndClose.ForeColor = System.Drawing.Color.White
        Me.btnSaveAndClose.Location = New System.Drawing.Point(661, 19)
        Me.btnSaveAndClose.Name = "btnSaveAndClose"
        Me.btnSaveAndClose.Size = New System.Drawing.Size(158, 42)
        Me.btnSaveAndClose.TabIndex = 14
        Me.btnSaveAndClose.Tag = "MainAction"
        Me.btnSaveAndClose.Text = "Save && Close"
        Me.btnSaveAndClose.UseVisualStyleBackColor = False
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(862, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnClose.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnClose.Location = New System.Drawing.Point(497, 19)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pnlContainer
        '
        Me.pnlContainer.Controls.Add(Me.pnlNotification)
        Me.pnlContainer.Controls.Add(Me.label17)
        Me.pnlContainer.Controls.Add(Me.lblFirstElement)
        Me.pnlContainer.Controls.Add(Me.panel1)
        Me.pnlContainer.Controls.Add(Me.txtstrSurname)
        Me.pnlContainer.Controls.Add(Me.label8)
        Me.pnlContainer.Controls.Add(Me.cboContactType)
        Me.pnlContainer.Controls.Add(Me.label2)
        Me.pnlContainer.Controls.Add(Me.label15)
        Me.pnlContainer.Controls.Add(Me.label10)
        Me.pnlContainer.Controls.Add(Me.txtHomeEmail)
        Me.pnlContainer.Controls.Add(Me.txtstrAddress1)
        Me.pnlContainer.Controls.Add(Me.txtMobileNumber)
        Me.pnlContainer.Controls.Add(Me.txtstrAddress2)
        Me.pnlContainer.Controls.Add(Me.label16)
        Me.pnlContainer.Controls.Add(Me.txtstrAddress3)
        Me.pnlContainer.Controls.Add(Me.cboCountry)
        Me.pnlContainer.Controls.Add(Me.txtstrAddress4)
        Me.pnlContainer.Controls.Add(Me.label14)
        Me.pnlContainer.Controls.Add(Me.Label5)
        Me.pnlContainer.Controls.Add(Me.Label7)
        Me.pnlContainer.Controls.Add(Me.label13)
        Me.pnlContainer.Controls.Add(Me.Label9)
        Me.pnlContainer.Controls.Add(Me.label1)
        Me.pnlContainer.Controls.Add(Me.Label11)
        Me.pnlContainer.Controls.Add(Me.cbolngFKLUTitle)
        Me.pnlContainer.Controls.Add(Me.txtstrPostcode)
        Me.pnlContainer.Controls.Add(Me.txtstrForename)
        Me.pnlContainer.Controls.Add(Me.txtstrTelephoneNumber)
        Me.pnlContainer.Controls.Add(Me.Label12)
        Me.pnlContainer.Controls.Add(Me.Label3)
        Me.pnlContainer.Controls.Add(Me.txtWorkEmail)
        Me.pnlContainer.Controls.Add(Me.Label4)
        Me.pnlContainer.Location = New System.Drawing.Point(0, 70)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(830, 555)
        Me.pnlContainer.TabIndex = 210
        '
        'pnlNotification
        '
        Me.pnlNotification.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlNotification.BackColor = System.Drawing.Color.DodgerBlue
        Me.pnlNotification.Controls.Add(Me.lnkNotificationClose)
        Me.pnlNotification.Controls.Add(Me.lnkNotificationDetails)
        Me.pnlNotification.Controls.Add(Me.lblNotificationDescription)
        Me.pnlNotification.Location = New System.Drawing.Point(0, 0)
        Me.pnlNotification.Name = "pnlNotification"
        Me.pnlNotification.Size = New System.Drawing.Size(830, 42)
        Me.pnlNotification.TabIndex = 207
        '
        'lnkNotificationClose
        '
        Me.lnkNotificationClose.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkNotificationClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkNotificationClose.AutoSize = True
        Me.lnkNotificationClose.DisabledLinkColor = System.Drawing.Color.White
        Me.lnkNotificationClose.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lnkNotificationClose.ForeColor = System.Drawing.Color.White
        Me.lnkNotificationClose.LinkColor = System.Drawing.Color.White
        Me.lnkNotificationClose.Location = New System.Drawing.Point(752, 12)
        Me.lnkNotificationClose.Name = "lnkNotificationClose"
        Me.lnkNotificationClose.Size = New System.Drawing.Size(46, 20)
        Me.lnkNotificationClose.TabIndex = 3
        Me.lnkNotificationClose.TabStop = True
        Me.lnkNotificationClose.Text = "Close"
        '
        'lnkNotificationDetails
        '
        Me.lnkNotificationDetails.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.AutoSize = True
        Me.lnkNotificationDetails.DisabledLinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lnkNotificationDetails.ForeColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.LinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.Location = New System.Drawing.Point(271, 12)
        Me.lnkNotificationDetails.Name = "lnkNotificationDetails"
        Me.lnkNotificationDetails.Size = New System.Drawing.Size(89, 20)
        Me.lnkNotificationDetails.TabIndex = 2
        Me.lnkNotificationDetails.TabStop = True
        Me.lnkNotificationDetails.Text = "View Errors"
        '
        'lblNotificationDescription
        '
        Me.lblNotificationDescription.AutoSize = True
        Me.lblNotificationDescription.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblNotificationDescription.ForeColor = System.Drawing.Color.White
        Me.lblNotificationDescription.Location = New System.Drawing.Point(18, 12)
        Me.lblNotificationDescription.Name = "lblNotificationDescription"
        Me.lblNotificationDescription.Size = New System.Drawing.Size(190, 20)
        Me.lblNotificationDescription.TabIndex = 1
        Me.lblNotificationDescription.Tag = "nostyle"
        Me.lblNotificationDescription.Text = "lblNotificationDescription"
        '
        'label17
        '
        Me.label17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label17.AutoSize = True
        Me.label17.BackColor = System.Drawing.Color.Transparent
        Me.label17.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label17.Location = New System.Drawing.Point(73, 23)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(95, 20)
        Me.label17.TabIndex = 206
        Me.label17.Tag = "nostyle"
        Me.label17.Text = "Contact Type"
        '
        'lblFirstElement
        '
        Me.lblFirstElement.AutoSize = True
        Me.lblFirstElement.Location = New System.Drawing.Point(751, 0)
        Me.lblFirstElement.Name = "lblFirstElement"
        Me.lblFirstElement.Size = New System.Drawing.Size(0, 13)
        Me.lblFirstElement.TabIndex = 208
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.panel1.Location = New System.Drawing.Point(175, 8)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(2, 540)
        Me.panel1.TabIndex = 175
        '
        'txtstrSurname
        '
        Me.txtstrSurname.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtstrSurname.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtstrSurname.Location = New System.Drawing.Point(192, 136)
        Me.txtstrSurname.MaxLength = 50
        Me.txtstrSurname.Name = "txtstrSurname"
        Me.txtstrSurname.Size = New System.Drawing.Size(267, 27)
        Me.txtstrSurname.TabIndex = 3
        Me.txtstrSurname.Tag = "!"
        '
        'label8
        '
        Me.label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label8.AutoSize = True
        Me.label8.BackColor = System.Drawing.Color.Transparent
        Me.label8.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label8.Location = New System.Drawing.Point(131, 62)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(38, 20)
        Me.label8.TabIndex = 177
        Me.label8.Tag = "nostyle"
        Me.label8.Text = "Title"
        '
        'cboContactType
        '
        Me.cboContactType.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cboContactType.FormattingEnabled = True
        Me.cboContactType.Location = New System.Drawing.Point(192, 19)
        Me.cboContactType.Name = "cboContactType"
        Me.cboContactType.Size = New System.Drawing.Size(267, 29)
        Me.cboContactType.TabIndex = 205
        '
        'label2
        '
        Me.label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label2.AutoSize = True
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label2.Location = New System.Drawing.Point(550, 5)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(40, 19)
        Me.label2.TabIndex = 178
        Me.label2.Tag = "nostyle"
        Me.label2.Text = "bold"
        '
        'label15
        '
        Me.label15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label15.AutoSize = True
        Me.label15.BackColor = System.Drawing.Color.Transparent
        Me.label15.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label15.Location = New System.Drawing.Point(10, 473)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(148, 20)
        Me.label15.TabIndex = 204
        Me.label15.Tag = "nostyle"
        Me.label15.Text = "Home Email Address"
        '
        'label10
        '
        Me.label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label10.AutoSize = True
        Me.label10.BackColor = System.Drawing.Color.Transparent
        Me.label10.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label10.Location = New System.Drawing.Point(587, 5)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(103, 19)
        Me.label10.TabIndex = 179
        Me.label10.Tag = "nostyle"
        Me.label10.Text = "= required field"
        '
        'txtHomeEmail
        '
        Me.txtHomeEmail.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtHomeEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtHomeEmail.Location = New System.Drawing.Point(192, 470)
        Me.txtHomeEmail.MaxLength = 255
        Me.txtHomeEmail.Name = "txtHomeEmail"
        Me.txtHomeEmail.Size = New System.Drawing.Size(267, 27)
        Me.txtHomeEmail.TabIndex = 11
        Me.txtHomeEmail.Tag = ""
        '
        'txtstrAddress1
        '
        Me.txtstrAddress1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtstrAddress1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtstrAddress1.Location = New System.Drawing.Point(192, 174)
        Me.txtstrAddress1.MaxLength = 50
        Me.txtstrAddress1.Name = "txtstrAddress1"
        Me.txtstrAddress1.Size = New System.Drawing.Size(267, 27)
        Me.txtstrAddress1.TabIndex = 4
        Me.txtstrAddress1.Tag = "!"
        '
        'txtMobileNumber
        '
        Me.txtMobileNumber.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtMobileNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtMobileNumber.Location = New System.Drawing.Point(192, 435)
        Me.txtMobileNumber.MaxLength = 20
        Me.txtMobileNumber.Name = "txtMobileNumber"
        Me.txtMobileNumber.Size = New System.Drawing.Size(267, 27)
        Me.txtMobileNumber.TabIndex = 10
        Me.txtMobileNumber.Tag = ""
        '
        'txtstrAddress2
        '
        Me.txtstrAddress2.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtstrAddress2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtstrAddress2.Location = New System.Drawing.Point(192, 212)
        Me.txtstrAddress2.MaxLength = 50
        Me.txtstrAddress2.Name = "txtstrAddress2"
        Me.txtstrAddress2.Size = New System.Drawing.Size(267, 27)
        Me.txtstrAddress2.TabIndex = 5
        Me.txtstrAddress2.Tag = ""
        '
        'label16
        '
        Me.label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label16.AutoSize = True
        Me.label16.BackColor = System.Drawing.Color.Transparent
        Me.label16.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label16.Location = New System.Drawing.Point(45, 438)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(114, 20)
        Me.label16.TabIndex = 203
        Me.label16.Tag = "nostyle"
        Me.label16.Text = "Mobile Number"
        '
        'txtstrAddress3
        '
        Me.txtstrAddress3.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtstrAddress3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtstrAddress3.Location = New System.Drawing.Point(192, 250)
        Me.txtstrAddress3.MaxLength = 50
        Me.txtstrAddress3.Name = "txtstrAddress3"
        Me.txtstrAddress3.Size = New System.Drawing.Size(267, 27)
        Me.txtstrAddress3.TabIndex = 6
        Me.txtstrAddress3.Tag = ""
        '
        'cboCountry
        '
        Me.cboCountry.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cboCountry.FormattingEnabled = True
        Me.cboCountry.Location = New System.Drawing.Point(192, 362)
        Me.cboCountry.Name = "cboCountry"
        Me.cboCountry.Size = New System.Drawing.Size(267, 29)
        Me.cboCountry.TabIndex = 9
        Me.cboCountry.Tag = "nostyle"
        '
        'txtstrAddress4
        '
        Me.txtstrAddress4.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtstrAddress4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtstrAddress4.Location = New System.Drawing.Point(192, 288)
        Me.txtstrAddress4.MaxLength = 50
        Me.txtstrAddress4.Name = "txtstrAddress4"
        Me.txtstrAddress4.Size = New System.Drawing.Size(267, 27)
        Me.txtstrAddress4.TabIndex = 7
        Me.txtstrAddress4.Tag = ""
        '
        'label14
        '
        Me.label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label14.AutoSize = True
        Me.label14.BackColor = System.Drawing.Color.Transparent
        Me.label14.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label14.Location = New System.Drawing.Point(102, 365)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(60, 20)
        Me.label14.TabIndex = 199
        Me.label14.Tag = "nostyle"
        Me.label14.Text = "Country"
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(95, 253)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 20)
        Me.Label5.TabIndex = 188
        Me.Label5.Tag = "nostyle"
        Me.Label5.Text = "Address 3"
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(95, 291)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 20)
        Me.Label7.TabIndex = 189
        Me.Label7.Tag = "nostyle"
        Me.Label7.Text = "Address 4"
        '
        'label13
        '
        Me.label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label13.AutoSize = True
        Me.label13.BackColor = System.Drawing.Color.Transparent
        Me.label13.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label13.Location = New System.Drawing.Point(98, 139)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(71, 20)
        Me.label13.TabIndex = 197
        Me.label13.Tag = "nostyle"
        Me.label13.Text = "Surname"
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(90, 329)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 20)
        Me.Label9.TabIndex = 190
        Me.Label9.Tag = "nostyle"
        Me.Label9.Text = "Post Code"
        '
        'label1
        '
        Me.label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label1.Location = New System.Drawing.Point(90, 101)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(79, 20)
        Me.label1.TabIndex = 196
        Me.label1.Tag = "nostyle"
        Me.label1.Text = "Forename"
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(25, 402)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(143, 20)
        Me.Label11.TabIndex = 191
        Me.Label11.Tag = "nostyle"
        Me.Label11.Text = "Telephone Number"
        '
        'cbolngFKLUTitle
        '
        Me.cbolngFKLUTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cbolngFKLUTitle.FormattingEnabled = True
        Me.cbolngFKLUTitle.Location = New System.Drawing.Point(192, 59)
        Me.cbolngFKLUTitle.Name = "cbolngFKLUTitle"
        Me.cbolngFKLUTitle.Size = New System.Drawing.Size(121, 29)
        Me.cbolngFKLUTitle.TabIndex = 1
        '
        'txtstrPostcode
        '
        Me.txtstrPostcode.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtstrPostcode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtstrPostcode.Location = New System.Drawing.Point(192, 326)
        Me.txtstrPostcode.MaxLength = 9
        Me.txtstrPostcode.Name = "txtstrPostcode"
        Me.txtstrPostcode.Size = New System.Drawing.Size(133, 27)
        Me.txtstrPostcode.TabIndex = 8
        Me.txtstrPostcode.Tag = "!"
        '
        'txtstrForename
        '
        Me.txtstrForename.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtstrForename.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtstrForename.Location = New System.Drawing.Point(192, 98)
        Me.txtstrForename.MaxLength = 50
        Me.txtstrForename.Name = "txtstrForename"
        Me.txtstrForename.Size = New System.Drawing.Size(267, 27)
        Me.txtstrForename.TabIndex = 2
        Me.txtstrForename.Tag = "!"
        '
        'txtstrTelephoneNumber
        '
        Me.txtstrTelephoneNumber.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtstrTelephoneNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtstrTelephoneNumber.Location = New System.Drawing.Point(192, 399)
        Me.txtstrTelephoneNumber.MaxLength = 20
        Me.txtstrTelephoneNumber.Name = "txtstrTelephoneNumber"
        Me.txtstrTelephoneNumber.Size = New System.Drawing.Size(267, 27)
        Me.txtstrTelephoneNumber.TabIndex = 9
        Me.txtstrTelephoneNumber.Tag = "!"
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(12, 509)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(150, 20)
        Me.Label12.TabIndex = 193
        Me.Label12.Tag = "nostyle"
        Me.Label12.Text = "Work Email Address"
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(90, 177)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 20)
        Me.Label3.TabIndex = 186
        Me.Label3.Tag = "nostyle"
        Me.Label3.Text = "Address 1"
        '
        'txtWorkEmail
        '
        Me.txtWorkEmail.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtWorkEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWorkEmail.Location = New System.Drawing.Point(192, 506)
        Me.txtWorkEmail.MaxLength = 255
        Me.txtWorkEmail.Name = "txtWorkEmail"
        Me.txtWorkEmail.Size = New System.Drawing.Size(267, 27)
        Me.txtWorkEmail.TabIndex = 12
        Me.txtWorkEmail.Tag = "!"
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(90, 215)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 20)
        Me.Label4.TabIndex = 187
        Me.Label4.Tag = "nostyle"
        Me.Label4.Text = "Address 2"
        '
        'frmContactCreate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(830, 705)
        Me.Controls.Add(Me.pnlContainer)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "frmContactCreate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Contact"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlContainer.ResumeLayout(False)
        Me.pnlContainer.PerformLayout()
        Me.pnlNotification.ResumeLayout(False)
        Me.pnlNotification.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents btnSaveAndClose As System.Windows.Forms.Button
    Private WithEvents pnlContainer As System.Windows.Forms.Panel
    Friend WithEvents pnlNotification As System.Windows.Forms.Panel
    Friend WithEvents lnkNotificationClose As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkNotificationDetails As System.Windows.Forms.LinkLabel
    Private WithEvents lblNotificationDescription As System.Windows.Forms.Label
    Private WithEvents label17 As System.Windows.Forms.Label
    Private WithEvents lblFirstElement As System.Windows.Forms.Label
    Private WithEvents panel1 As System.Windows.Forms.Panel
    Private WithEvents txtstrSurname As System.Windows.Forms.TextBox
    Private WithEvents label8 As System.Windows.Forms.Label
    Private WithEvents cboContactType As System.Windows.Forms.ComboBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label15 As System.Windows.Forms.Label
    Private WithEvents label10 As System.Windows.Forms.Label
    Private WithEvents txtHomeEmail As System.Windows.Forms.TextBox
    Private WithEvents txtstrAddress1 As System.Windows.Forms.TextBox
    Private WithEvents txtMobileNumber As System.Windows.Forms.TextBox
    Private WithEvents txtstrAddress2 As System.Windows.Forms.TextBox
    Private WithEvents label16 As System.Windows.Forms.Label
    Private WithEvents txtstrAddress3 As System.Windows.Forms.TextBox
    Private WithEvents cboCountry As System.Windows.Forms.ComboBox
    Private WithEvents txtstrAddress4 As System.Windows.Forms.TextBox
    Private WithEvents label14 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents label13 As System.Windows.Forms.Label
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents cbolngFKLUTitle As System.Windows.Forms.ComboBox
    Private WithEvents txtstrPostcode As System.Windows.Forms.TextBox
    Private WithEvents txtstrForename As System.Windows.Forms.TextBox
    Private WithEvents txtstrTelephoneNumber As System.Windows.Forms.TextBox
    Private WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents txtWorkEmail As System.Windows.Forms.TextBox
    Private WithEvents Label4 As System.Windows.Forms.Label
End Class
