<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBenefitInKindLoan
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
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.mecDateLoanDischargedInYear = New System.Windows.Forms.MaskedTextBox()
        Me.mecDateLoanMadeInYear = New System.Windows.Forms.MaskedTextBox()
        Me.btnAddLoan = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.btnDeleteLoan = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.txtCashEquivalentOfLoan = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblNotificationDescription = New System.Windows.Forms.Label()
        Me.lnkNotificationDetails = New System.Windows.Forms.LinkLabel()
        Me.txtInterestPaidDuringYear = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtMaximumAmountOutstandingDuringYear = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtAmountOutstandingAtEndOfYear = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAmountOutstandingAtStartOfYear = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lnkNotificationClose = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlSelect = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboLoan = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNumberOfJointBorrowers = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblFirstElement = New System.Windows.Forms.Label()
        Me.pnlNotification = New System.Windows.Forms.Panel()
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlSelect.SuspendLayout()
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
        Me.pnlHeader.Size = New System.Drawing.Size(1056, 70)
        Me.pnlHeader.TabIndex = 111
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(11, 16)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(247, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Benefit in kind loans"
        '
        'mecDateLoanDischargedInYear
        '
        Me.mecDateLoanDischargedInYear.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.mecDateLoanDischargedInYear.Location = New System.Drawing.Point(511, 289)
        Me.mecDateLoanDischargedInYear.Mask = "##/##/####"
        Me.mecDateLoanDischargedInYear.Name = "mecDateLoanDischargedInYear"
        Me.mecDateLoanDischargedInYear.Size = New System.Drawing.Size(97, 23)
        Me.mecDateLoanDischargedInYear.TabIndex = 7
        Me.mecDateLoanDischargedInYear.Tag = "controltitle"
        '
        'mecDateLoanMadeInYear
        '
        Me.mecDateLoanMadeInYear.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.mecDateLoanMadeInYear.Location = New System.Drawing.Point(511, 249)
        Me.mecDateLoanMadeInYear.Mask = "##/##/####"
        Me.mecDateLoanMadeInYear.Name = "mecDateLoanMadeInYear"
        Me.mecDateLoanMadeInYear.Size = New System.Drawing.Size(97, 23)
        Me.mecDateLoanMadeInYear.TabIndex = 6
        Me.mecDateLoanMadeInYear.Tag = "controltitle"
        '
        'btnAddLoan
        '
        Me.btnAddLoan.BackColor = System.Drawing.Color.White
        Me.btnAddLoan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddLoan.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnAddLoan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddLoan.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnAddLoan.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnAddLoan.Location = New System.Drawing.Point(12, 18)
        Me.btnAddLoan.Name = "btnAddLoan"
        Me.btnAddLoan.Size = New System.Drawing.Size(142, 42)
        Me.btnAddLoan.TabIndex = 10
        Me.btnAddLoan.Tag = "SubAction"
        Me.btnAddLoan.Text = "Add Loan"
        Me.btnAddLoan.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(886, 18)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 13
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnDeleteLoan)
        Me.pnlFooter.Controls.Add(Me.btnAddLoan)
        Me.pnlFooter.Controls.Add(Me.btnSave)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 445)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1056, 80)
        Me.pnlFooter.TabIndex = 112
        '
        'btnDeleteLoan
        '
        Me.btnDeleteLoan.BackColor = System.Drawing.Color.White
        Me.btnDeleteLoan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDeleteLoan.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnDeleteLoan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteLoan.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnDeleteLoan.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnDeleteLoan.Location = New System.Drawing.Point(160, 18)
        Me.btnDeleteLoan.Name = "btnDeleteLoan"
        Me.btnDeleteLoan.Size = New System.Drawing.Size(142, 42)
        Me.btnDeleteLoan.TabIndex = 11
        Me.btnDeleteLoan.Tag = "SubAction"
        Me.btnDeleteLoan.Text = "Delete Loan"
        Me.btnDeleteLoan.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(722, 18)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(158, 42)
        Me.btnSave.TabIndex = 12
        Me.btnSave.Tag = "MainAction"
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(1088, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'txtCashEquivalentOfLoan
        '
        Me.txtCashEquivalentOfLoan.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtCashEquivalentOfLoan.Location = New System.Drawing.Point(511, 329)
        Me.txtCashEquivalentOfLoan.Name = "txtCashEquivalentOfLoan"
        Me.txtCashEquivalentOfLoan.Size = New System.Drawing.Size(206, 23)
        Me.txtCashEquivalentOfLoan.TabIndex = 8
        Me.txtCashEquivalentOfLoan.Tag = "!_decimal"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(14, 332)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(486, 20)
        Me.Label10.TabIndex = 170
        Me.Label10.Tag = ""
        Me.Label10.Text = "Cash equivalent of loan after deducting interest:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNotificationDescription
        '
        Me.lblNotificationDescription.AutoSize = True
        Me.lblNotificationDescription.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblNotificationDescription.ForeColor = System.Drawing.Color.White
        Me.lblNotificationDescription.Location = New System.Drawing.Point(44, 12)
        Me.lblNotificationDescription.Name = "lblNotificationDescription"
        Me.lblNotificationDescription.Size = New System.Drawing.Size(190, 20)
        Me.lblNotificationDescription.TabIndex = 1
        Me.lblNotificationDescription.Tag = "nostyle"
        Me.lblNotificationDescription.Text = "lblNotificationDescription"
        '
        'lnkNotificationDetails
        '
        Me.lnkNotificationDetails.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.AutoSize = True
        Me.lnkNotificationDetails.DisabledLinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lnkNotificationDetails.ForeColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.LinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.Location = New System.Drawing.Point(235, 12)
        Me.lnkNotificationDetails.Name = "lnkNotificationDetails"
        Me.lnkNotificationDetails.Size = New System.Drawing.Size(89, 20)
        Me.lnkNotificationDetails.TabIndex = 2
        Me.lnkNotificationDetails.TabStop = True
        Me.lnkNotificationDetails.Text = "View Errors"
        '
        'txtInterestPaidDuringYear
        '
        Me.txtInterestPaidDuringYear.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtInterestPaidDuringYear.Location = New System.Drawing.Point(511, 209)
        Me.txtInterestPaidDuringYear.Name = "txtInterestPaidDuringYear"
        Me.txtInterestPaidDuringYear.Size = New System.Drawing.Size(206, 23)
        Me.txtInterestPaidDuringYear.TabIndex = 5
        Me.txtInterestPaidDuringYear.Tag = "_decimal"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label9.Location = New System.Drawing.Point(18, 212)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(482, 20)
        Me.Label9.TabIndex = 164
        Me.Label9.Tag = "controltitle"
        Me.Label9.Text = "Interest paid during the year:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMaximumAmountOutstandingDuringYear
        '
        Me.txtMaximumAmountOutstandingDuringYear.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtMaximumAmountOutstandingDuringYear.Location = New System.Drawing.Point(511, 169)
        Me.txtMaximumAmountOutstandingDuringYear.Name = "txtMaximumAmountOutstandingDuringYear"
        Me.txtMaximumAmountOutstandingDuringYear.Size = New System.Drawing.Size(206, 23)
        Me.txtMaximumAmountOutstandingDuringYear.TabIndex = 4
        Me.txtMaximumAmountOutstandingDuringYear.Tag = "_decimal"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label8.Location = New System.Drawing.Point(14, 172)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(486, 20)
        Me.Label8.TabIndex = 162
        Me.Label8.Tag = "controltitle"
        Me.Label8.Text = "Maximum amount outstanding during the year:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAmountOutstandingAtEndOfYear
        '
        Me.txtAmountOutstandingAtEndOfYear.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtAmountOutstandingAtEndOfYear.Location = New System.Drawing.Point(511, 127)
        Me.txtAmountOutstandingAtEndOfYear.Name = "txtAmountOutstandingAtEndOfYear"
        Me.txtAmountOutstandingAtEndOfYear.Size = New System.Drawing.Size(206, 23)
        Me.txtAmountOutstandingAtEndOfYear.TabIndex = 3
        Me.txtAmountOutstandingAtEndOfYear.Tag = "_decimal"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label7.Location = New System.Drawing.Point(9, 130)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(491, 20)
        Me.Label7.TabIndex = 160
        Me.Label7.Tag = "controltitle"
        Me.Label7.Text = "Amount outstanding at end of year of loan:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAmountOutstandingAtStartOfYear
        '
        Me.txtAmountOutstandingAtStartOfYear.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtAmountOutstandingAtStartOfYear.Location = New System.Drawing.Point(511, 89)
        Me.txtAmountOutstandingAtStartOfYear.Name = "txtAmountOutstandingAtStartOfYear"
        Me.txtAmountOutstandingAtStartOfYear.Size = New System.Drawing.Size(206, 23)
        Me.txtAmountOutstandingAtStartOfYear.TabIndex = 2
        Me.txtAmountOutstandingAtStartOfYear.Tag = "_decimal"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label6.Location = New System.Drawing.Point(13, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(486, 20)
        Me.Label6.TabIndex = 158
        Me.Label6.Tag = "controltitle"
        Me.Label6.Text = "Amount outstanding at start of year of loan:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.lnkNotificationClose.Location = New System.Drawing.Point(1029, 12)
        Me.lnkNotificationClose.Name = "lnkNotificationClose"
        Me.lnkNotificationClose.Size = New System.Drawing.Size(46, 20)
        Me.lnkNotificationClose.TabIndex = 3
        Me.lnkNotificationClose.TabStop = True
        Me.lnkNotificationClose.Text = "Close"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label4.Location = New System.Drawing.Point(9, 292)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(491, 20)
        Me.Label4.TabIndex = 139
        Me.Label4.Tag = "controltitle"
        Me.Label4.Text = "Date loan discharged in year:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label3.Location = New System.Drawing.Point(9, 252)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(491, 20)
        Me.Label3.TabIndex = 137
        Me.Label3.Tag = "controltitle"
        Me.Label3.Text = "Date loan made in year"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.BackColor = System.Drawing.Color.White
        Me.pnlMain.Controls.Add(Me.mecDateLoanDischargedInYear)
        Me.pnlMain.Controls.Add(Me.pnlSelect)
        Me.pnlMain.Controls.Add(Me.mecDateLoanMadeInYear)
        Me.pnlMain.Controls.Add(Me.txtCashEquivalentOfLoan)
        Me.pnlMain.Controls.Add(Me.Label10)
        Me.pnlMain.Controls.Add(Me.txtInterestPaidDuringYear)
        Me.pnlMain.Controls.Add(Me.Label9)
        Me.pnlMain.Controls.Add(Me.txtMaximumAmountOutstandingDuringYear)
        Me.pnlMain.Controls.Add(Me.Label8)
        Me.pnlMain.Controls.Add(Me.txtAmountOutstandingAtEndOfYear)
        Me.pnlMain.Controls.Add(Me.Label7)
        Me.pnlMain.Controls.Add(Me.txtAmountOutstandingAtStartOfYear)
        Me.pnlMain.Controls.Add(Me.Label6)
        Me.pnlMain.Controls.Add(Me.Label4)
        Me.pnlMain.Controls.Add(Me.Label3)
        Me.pnlMain.Controls.Add(Me.txtNumberOfJointBorrowers)
        Me.pnlMain.Controls.Add(Me.lblDescription)
        Me.pnlMain.Controls.Add(Me.lblFirstElement)
        Me.pnlMain.Controls.Add(Me.pnlNotification)
        Me.pnlMain.Location = New System.Drawing.Point(0, 70)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1056, 375)
        Me.pnlMain.TabIndex = 113
        '
        'pnlSelect
        '
        Me.pnlSelect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSelect.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlSelect.Controls.Add(Me.Label1)
        Me.pnlSelect.Controls.Add(Me.cboLoan)
        Me.pnlSelect.Controls.Add(Me.Label2)
        Me.pnlSelect.Location = New System.Drawing.Point(-31, 0)
        Me.pnlSelect.Name = "pnlSelect"
        Me.pnlSelect.Size = New System.Drawing.Size(1087, 42)
        Me.pnlSelect.TabIndex = 171
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(814, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(261, 20)
        Me.Label1.TabIndex = 178
        Me.Label1.Tag = ""
        Me.Label1.Text = "Key: Fields in bold are mandatory"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoan
        '
        Me.cboLoan.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboLoan.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboLoan.FormattingEnabled = True
        Me.cboLoan.Location = New System.Drawing.Point(132, 9)
        Me.cboLoan.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboLoan.Name = "cboLoan"
        Me.cboLoan.Size = New System.Drawing.Size(82, 23)
        Me.cboLoan.TabIndex = 177
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(44, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 20)
        Me.Label2.TabIndex = 176
        Me.Label2.Tag = "c"
        Me.Label2.Text = "Select loan:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNumberOfJointBorrowers
        '
        Me.txtNumberOfJointBorrowers.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtNumberOfJointBorrowers.Location = New System.Drawing.Point(511, 48)
        Me.txtNumberOfJointBorrowers.Name = "txtNumberOfJointBorrowers"
        Me.txtNumberOfJointBorrowers.Size = New System.Drawing.Size(77, 23)
        Me.txtNumberOfJointBorrowers.TabIndex = 1
        Me.txtNumberOfJointBorrowers.Tag = ""
        '
        'lblDescription
        '
        Me.lblDescription.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblDescription.Location = New System.Drawing.Point(14, 51)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(486, 20)
        Me.lblDescription.TabIndex = 131
        Me.lblDescription.Tag = "controltitle"
        Me.lblDescription.Text = "Number of joint borrowers:"
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFirstElement
        '
        Me.lblFirstElement.AutoSize = True
        Me.lblFirstElement.Location = New System.Drawing.Point(0, 0)
        Me.lblFirstElement.Name = "lblFirstElement"
        Me.lblFirstElement.Size = New System.Drawing.Size(0, 13)
        Me.lblFirstElement.TabIndex = 129
        '
        'pnlNotification
        '
        Me.pnlNotification.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlNotification.BackColor = System.Drawing.Color.DodgerBlue
        Me.pnlNotification.Controls.Add(Me.lnkNotificationClose)
        Me.pnlNotification.Controls.Add(Me.lnkNotificationDetails)
        Me.pnlNotification.Controls.Add(Me.lblNotificationDescription)
        Me.pnlNotification.Location = New System.Drawing.Point(-31, 0)
        Me.pnlNotification.Name = "pnlNotification"
        Me.pnlNotification.Size = New System.Drawing.Size(1087, 42)
        Me.pnlNotification.TabIndex = 128
        '
        'frmBenefitInKindLoan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1056, 525)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "frmBenefitInKindLoan"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmBenefitInKindLoan"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlSelect.ResumeLayout(False)
        Me.pnlNotification.ResumeLayout(False)
        Me.pnlNotification.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Public WithEvents mecDateLoanDischargedInYear As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecDateLoanMadeInYear As System.Windows.Forms.MaskedTextBox
    Private WithEvents btnAddLoan As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents btnSave As System.Windows.Forms.Button
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Friend WithEvents txtCashEquivalentOfLoan As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents lblNotificationDescription As System.Windows.Forms.Label
    Friend WithEvents lnkNotificationDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents txtInterestPaidDuringYear As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtMaximumAmountOutstandingDuringYear As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtAmountOutstandingAtEndOfYear As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAmountOutstandingAtStartOfYear As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lnkNotificationClose As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents txtNumberOfJointBorrowers As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblFirstElement As System.Windows.Forms.Label
    Friend WithEvents pnlNotification As System.Windows.Forms.Panel
    Private WithEvents btnDeleteLoan As System.Windows.Forms.Button
    Friend WithEvents pnlSelect As System.Windows.Forms.Panel
    Private WithEvents cboLoan As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
