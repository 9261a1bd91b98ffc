<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPeoplesPension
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPeoplesPension))
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.lblHeaderTitle = New System.Windows.Forms.Label
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.btnBack = New System.Windows.Forms.Button
        Me.pnlHR = New System.Windows.Forms.Panel
        Me.btnAction = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblNotificationDescription = New System.Windows.Forms.Label
        Me.lnkNotificationDetails = New System.Windows.Forms.LinkLabel
        Me.lnkNotificationClose = New System.Windows.Forms.LinkLabel
        Me.pnlNotification = New System.Windows.Forms.Panel
        Me.lblFirstElement = New System.Windows.Forms.Label
        Me.pnlSelection = New System.Windows.Forms.Panel
        Me.txtExportPath = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.chkUseStaffNumber = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboPayPeriod = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cboPayFrequency = New System.Windows.Forms.ComboBox
        Me.lblControl = New System.Windows.Forms.Label
        Me.cboPensionFund = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.pnlSelectExport = New System.Windows.Forms.Panel
        Me.pnlContributions = New System.Windows.Forms.Panel
        Me.rbContributions = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.pnlMaintenance = New System.Windows.Forms.Panel
        Me.rbMaintenance = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.pnlFullFilePayrollAssess = New System.Windows.Forms.Panel
        Me.rbFullFilePayrollAssess = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.pnlFullFilePeoples = New System.Windows.Forms.Panel
        Me.rbFullFilePeoples = New System.Windows.Forms.RadioButton
        Me.label8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.pnlContainer = New System.Windows.Forms.Panel
        Me.Browse = New System.Windows.Forms.FolderBrowserDialog
        Me.chkExportAllPensions = New System.Windows.Forms.CheckBox
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlNotification.SuspendLayout()
        Me.pnlSelection.SuspendLayout()
        Me.pnlSelectExport.SuspendLayout()
        Me.pnlContributions.SuspendLayout()
        Me.pnlMaintenance.SuspendLayout()
        Me.pnlFullFilePayrollAssess.SuspendLayout()
        Me.pnlFullFilePeoples.SuspendLayout()
        Me.pnlContainer.SuspendLayout()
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
        Me.pnlHeader.Size = New System.Drawing.Size(697, 70)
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
        Me.lblHeaderTitle.Size = New System.Drawing.Size(287, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "People's Pension Export"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnBack)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnAction)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 496)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(697, 80)
        Me.pnlFooter.TabIndex = 82
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.White
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBack.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnBack.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnBack.Location = New System.Drawing.Point(27, 20)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(158, 42)
        Me.btnBack.TabIndex = 21
        Me.btnBack.Tag = "SubAction"
        Me.btnBack.Text = "<< Back"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(729, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'btnAction
        '
        Me.btnAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAction.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnAction.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAction.FlatAppearance.BorderSize = 0
        Me.btnAction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAction.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnAction.ForeColor = System.Drawing.Color.White
        Me.btnAction.Location = New System.Drawing.Point(527, 20)
        Me.btnAction.Name = "btnAction"
        Me.btnAction.Size = New System.Drawing.Size(158, 42)
        Me.btnAction.TabIndex = 11
        Me.btnAction.Tag = "MainAction"
        Me.btnAction.Text = "Export"
        Me.btnAction.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(363, 20)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lblNotificationDescription
        '
        Me.lblNotificationDescription.AutoSize = True
        Me.lblNotificationDescription.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblNotificationDescription.ForeColor = System.Drawing.Color.White
        Me.lblNotificationDescription.Location = New System.Drawing.Point(49, 14)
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
        Me.lnkNotificationDetails.Location = New System.Drawing.Point(259, 14)
        Me.lnkNotificationDetails.Name = "lnkNotificationDetails"
        Me.lnkNotificationDetails.Size = New System.Drawing.Size(89, 20)
        Me.lnkNotificationDetails.TabIndex = 2
        Me.lnkNotificationDetails.TabStop = True
        Me.lnkNotificationDetails.Text = "View Errors"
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
        Me.lnkNotificationClose.Location = New System.Drawing.Point(690, 14)
        Me.lnkNotificationClose.Name = "lnkNotificationClose"
        Me.lnkNotificationClose.Size = New System.Drawing.Size(19, 20)
        Me.lnkNotificationClose.TabIndex = 3
        Me.lnkNotificationClose.TabStop = True
        Me.lnkNotificationClose.Text = "X"
        '
        'pnlNotification
        '
        Me.pnlNotification.BackColor = System.Drawing.Color.DodgerBlue
        Me.pnlNotification.Controls.Add(Me.lblFirstElement)
        Me.pnlNotification.Controls.Add(Me.lnkNotificationClose)
        Me.pnlNotification.Controls.Add(Me.lnkNotificationDetails)
        Me.pnlNotification.Controls.Add(Me.lblNotificationDescription)
        Me.pnlNotification.Location = New System.Drawing.Point(-7, -5)
        Me.pnlNotification.Name = "pnlNotification"
        Me.pnlNotification.Size = New System.Drawing.Size(712, 42)
        Me.pnlNotification.TabIndex = 103
        '
        'lblFirstElement
        '
        Me.lblFirstElement.AutoSize = True
        Me.lblFirstElement.Location = New System.Drawing.Point(8, 0)
        Me.lblFirstElement.Name = "lblFirstElement"
        Me.lblFirstElement.Size = New System.Drawing.Size(0, 13)
        Me.lblFirstElement.TabIndex = 111
        '
        'pnlSelection
        '
        Me.pnlSelection.Controls.Add(Me.chkExportAllPensions)
        Me.pnlSelection.Controls.Add(Me.txtExportPath)
        Me.pnlSelection.Controls.Add(Me.Button1)
        Me.pnlSelection.Controls.Add(Me.chkUseStaffNumber)
        Me.pnlSelection.Controls.Add(Me.Label10)
        Me.pnlSelection.Controls.Add(Me.Label2)
        Me.pnlSelection.Controls.Add(Me.Label3)
        Me.pnlSelection.Controls.Add(Me.cboPayPeriod)
        Me.pnlSelection.Controls.Add(Me.Label11)
        Me.pnlSelection.Controls.Add(Me.cboPayFrequency)
        Me.pnlSelection.Controls.Add(Me.lblControl)
        Me.pnlSelection.Controls.Add(Me.cboPensionFund)
        Me.pnlSelection.Controls.Add(Me.Label12)
        Me.pnlSelection.Controls.Add(Me.Label9)
        Me.pnlSelection.Location = New System.Drawing.Point(13, 6)
        Me.pnlSelection.Name = "pnlSelection"
        Me.pnlSelection.Size = New System.Drawing.Size(680, 412)
        Me.pnlSelection.TabIndex = 109
        '
        'txtExportPath
        '
        Me.txtExportPath.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtExportPath.Location = New System.Drawing.Point(320, 221)
        Me.txtExportPath.Name = "txtExportPath"
        Me.txtExportPath.Size = New System.Drawing.Size(232, 27)
        Me.txtExportPath.TabIndex = 132
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(557, 221)
        Me.Button1.Margin = New System.Windows.Forms.Padding(0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(98, 27)
        Me.Button1.TabIndex = 131
        Me.Button1.Tag = ""
        Me.Button1.Text = "Select"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'chkUseStaffNumber
        '
        Me.chkUseStaffNumber.AutoSize = True
        Me.chkUseStaffNumber.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.chkUseStaffNumber.Location = New System.Drawing.Point(329, 120)
        Me.chkUseStaffNumber.Name = "chkUseStaffNumber"
        Me.chkUseStaffNumber.Size = New System.Drawing.Size(233, 24)
        Me.chkUseStaffNumber.TabIndex = 130
        Me.chkUseStaffNumber.Tag = "controltitle"
        Me.chkUseStaffNumber.Text = "Use Staff Number as Unique ID"
        Me.chkUseStaffNumber.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(316, 83)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 23)
        Me.Label10.TabIndex = 129
        Me.Label10.Tag = "h4"
        Me.Label10.Text = "File Options:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(316, 191)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(133, 23)
        Me.Label2.TabIndex = 128
        Me.Label2.Tag = "h4"
        Me.Label2.Text = "Export Location:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label3.Location = New System.Drawing.Point(34, 298)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 20)
        Me.Label3.TabIndex = 127
        Me.Label3.Tag = "controltitle"
        Me.Label3.Text = "Pay Period"
        '
        'cboPayPeriod
        '
        Me.cboPayPeriod.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboPayPeriod.FormattingEnabled = True
        Me.cboPayPeriod.Location = New System.Drawing.Point(38, 325)
        Me.cboPayPeriod.Name = "cboPayPeriod"
        Me.cboPayPeriod.Size = New System.Drawing.Size(115, 28)
        Me.cboPayPeriod.TabIndex = 126
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label11.Location = New System.Drawing.Point(34, 228)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(102, 20)
        Me.Label11.TabIndex = 125
        Me.Label11.Tag = "controltitle"
        Me.Label11.Text = "Pay Frequency"
        '
        'cboPayFrequency
        '
        Me.cboPayFrequency.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboPayFrequency.FormattingEnabled = True
        Me.cboPayFrequency.Location = New System.Drawing.Point(38, 255)
        Me.cboPayFrequency.Name = "cboPayFrequency"
        Me.cboPayFrequency.Size = New System.Drawing.Size(231, 28)
        Me.cboPayFrequency.TabIndex = 124
        '
        'lblControl
        '
        Me.lblControl.AutoSize = True
        Me.lblControl.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblControl.Location = New System.Drawing.Point(34, 120)
        Me.lblControl.Name = "lblControl"
        Me.lblControl.Size = New System.Drawing.Size(95, 20)
        Me.lblControl.TabIndex = 123
        Me.lblControl.Tag = "controltitle"
        Me.lblControl.Text = "Pension Fund"
        '
        'cboPensionFund
        '
        Me.cboPensionFund.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboPensionFund.FormattingEnabled = True
        Me.cboPensionFund.Location = New System.Drawing.Point(38, 147)
        Me.cboPensionFund.Name = "cboPensionFund"
        Me.cboPensionFund.Size = New System.Drawing.Size(231, 28)
        Me.cboPensionFund.TabIndex = 122
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(27, 83)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(148, 23)
        Me.Label12.TabIndex = 121
        Me.Label12.Tag = "h4"
        Me.Label12.Text = "Selection Options:"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(25, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(641, 57)
        Me.Label9.TabIndex = 118
        Me.Label9.Tag = "h5"
        Me.Label9.Text = "Please select the pension fund and the pay period for which you would like to exp" & _
            "ort a file for."
        '
        'pnlSelectExport
        '
        Me.pnlSelectExport.Controls.Add(Me.pnlContributions)
        Me.pnlSelectExport.Controls.Add(Me.pnlMaintenance)
        Me.pnlSelectExport.Controls.Add(Me.pnlFullFilePayrollAssess)
        Me.pnlSelectExport.Controls.Add(Me.pnlFullFilePeoples)
        Me.pnlSelectExport.Controls.Add(Me.Label4)
        Me.pnlSelectExport.Location = New System.Drawing.Point(13, 6)
        Me.pnlSelectExport.Name = "pnlSelectExport"
        Me.pnlSelectExport.Size = New System.Drawing.Size(680, 414)
        Me.pnlSelectExport.TabIndex = 110
        '
        'pnlContributions
        '
        Me.pnlContributions.Controls.Add(Me.rbContributions)
        Me.pnlContributions.Controls.Add(Me.Label7)
        Me.pnlContributions.Location = New System.Drawing.Point(22, 324)
        Me.pnlContributions.Name = "pnlContributions"
        Me.pnlContributions.Size = New System.Drawing.Size(641, 80)
        Me.pnlContributions.TabIndex = 109
        '
        'rbContributions
        '
        Me.rbContributions.AutoSize = True
        Me.rbContributions.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.rbContributions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.rbContributions.Location = New System.Drawing.Point(7, 6)
        Me.rbContributions.Name = "rbContributions"
        Me.rbContributions.Size = New System.Drawing.Size(143, 24)
        Me.rbContributions.TabIndex = 20
        Me.rbContributions.TabStop = True
        Me.rbContributions.Text = "Contributions File"
        Me.rbContributions.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(29, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(606, 43)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Produce a contributions export which contains all employees who are an active mem" & _
            "ber of the selected People's Pension fund."
        '
        'pnlMaintenance
        '
        Me.pnlMaintenance.Controls.Add(Me.rbMaintenance)
        Me.pnlMaintenance.Controls.Add(Me.Label6)
        Me.pnlMaintenance.Location = New System.Drawing.Point(22, 236)
        Me.pnlMaintenance.Name = "pnlMaintenance"
        Me.pnlMaintenance.Size = New System.Drawing.Size(641, 82)
        Me.pnlMaintenance.TabIndex = 108
        '
        'rbMaintenance
        '
        Me.rbMaintenance.AutoSize = True
        Me.rbMaintenance.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.rbMaintenance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.rbMaintenance.Location = New System.Drawing.Point(7, 6)
        Me.rbMaintenance.Name = "rbMaintenance"
        Me.rbMaintenance.Size = New System.Drawing.Size(139, 24)
        Me.rbMaintenance.TabIndex = 20
        Me.rbMaintenance.TabStop = True
        Me.rbMaintenance.Text = "Maintenance File"
        Me.rbMaintenance.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(29, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(606, 48)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Produce a maintenance export which contains employees who have become active memb" & _
            "ers of the selected People's Pension scheme within the Pay Reference Period sele" & _
            "cted."
        '
        'pnlFullFilePayrollAssess
        '
        Me.pnlFullFilePayrollAssess.Controls.Add(Me.rbFullFilePayrollAssess)
        Me.pnlFullFilePayrollAssess.Controls.Add(Me.Label5)
        Me.pnlFullFilePayrollAssess.Location = New System.Drawing.Point(22, 147)
        Me.pnlFullFilePayrollAssess.Name = "pnlFullFilePayrollAssess"
        Me.pnlFullFilePayrollAssess.Size = New System.Drawing.Size(641, 81)
        Me.pnlFullFilePayrollAssess.TabIndex = 108
        '
        'rbFullFilePayrollAssess
        '
        Me.rbFullFilePayrollAssess.AutoSize = True
        Me.rbFullFilePayrollAssess.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.rbFullFilePayrollAssess.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.rbFullFilePayrollAssess.Location = New System.Drawing.Point(7, 6)
        Me.rbFullFilePayrollAssess.Name = "rbFullFilePayrollAssess"
        Me.rbFullFilePayrollAssess.Size = New System.Drawing.Size(374, 24)
        Me.rbFullFilePayrollAssess.TabIndex = 20
        Me.rbFullFilePayrollAssess.TabStop = True
        Me.rbFullFilePayrollAssess.Text = "Full File - Assessment by Payroll Software/Third Party"
        Me.rbFullFilePayrollAssess.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(29, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(606, 42)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Produce a full file export containing all employees who are active members of the" & _
            " selected People's Pension fund."
        '
        'pnlFullFilePeoples
        '
        Me.pnlFullFilePeoples.Controls.Add(Me.rbFullFilePeoples)
        Me.pnlFullFilePeoples.Controls.Add(Me.label8)
        Me.pnlFullFilePeoples.Location = New System.Drawing.Point(22, 43)
        Me.pnlFullFilePeoples.Name = "pnlFullFilePeoples"
        Me.pnlFullFilePeoples.Size = New System.Drawing.Size(641, 97)
        Me.pnlFullFilePeoples.TabIndex = 107
        '
        'rbFullFilePeoples
        '
        Me.rbFullFilePeoples.AutoSize = True
        Me.rbFullFilePeoples.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.rbFullFilePeoples.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.rbFullFilePeoples.Location = New System.Drawing.Point(7, 6)
        Me.rbFullFilePeoples.Name = "rbFullFilePeoples"
        Me.rbFullFilePeoples.Size = New System.Drawing.Size(299, 24)
        Me.rbFullFilePeoples.TabIndex = 20
        Me.rbFullFilePeoples.TabStop = True
        Me.rbFullFilePeoples.Text = "Full File - Assessment by People's Pension"
        Me.rbFullFilePeoples.UseVisualStyleBackColor = True
        '
        'label8
        '
        Me.label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label8.BackColor = System.Drawing.Color.Transparent
        Me.label8.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label8.Location = New System.Drawing.Point(29, 31)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(606, 65)
        Me.label8.TabIndex = 19
        Me.label8.Text = resources.GetString("label8.Text")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(361, 23)
        Me.Label4.TabIndex = 106
        Me.Label4.Tag = "h4"
        Me.Label4.Text = "Select the type of export you wish to produce:"
        '
        'pnlContainer
        '
        Me.pnlContainer.Controls.Add(Me.pnlSelection)
        Me.pnlContainer.Controls.Add(Me.pnlSelectExport)
        Me.pnlContainer.Controls.Add(Me.pnlNotification)
        Me.pnlContainer.Location = New System.Drawing.Point(-8, 65)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(705, 434)
        Me.pnlContainer.TabIndex = 4
        '
        'chkExportAllPensions
        '
        Me.chkExportAllPensions.AutoSize = True
        Me.chkExportAllPensions.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.chkExportAllPensions.Location = New System.Drawing.Point(38, 183)
        Me.chkExportAllPensions.Name = "chkExportAllPensions"
        Me.chkExportAllPensions.Size = New System.Drawing.Size(151, 24)
        Me.chkExportAllPensions.TabIndex = 133
        Me.chkExportAllPensions.Tag = "controltitle"
        Me.chkExportAllPensions.Text = "Export all Pensions"
        Me.chkExportAllPensions.UseVisualStyleBackColor = True
        '
        'frmPeoplesPension
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(697, 576)
        Me.Controls.Add(Me.pnlContainer)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "frmPeoplesPension"
        Me.Text = "People's Pension Export"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlNotification.ResumeLayout(False)
        Me.pnlNotification.PerformLayout()
        Me.pnlSelection.ResumeLayout(False)
        Me.pnlSelection.PerformLayout()
        Me.pnlSelectExport.ResumeLayout(False)
        Me.pnlSelectExport.PerformLayout()
        Me.pnlContributions.ResumeLayout(False)
        Me.pnlContributions.PerformLayout()
        Me.pnlMaintenance.ResumeLayout(False)
        Me.pnlMaintenance.PerformLayout()
        Me.pnlFullFilePayrollAssess.ResumeLayout(False)
        Me.pnlFullFilePayrollAssess.PerformLayout()
        Me.pnlFullFilePeoples.ResumeLayout(False)
        Me.pnlFullFilePeoples.PerformLayout()
        Me.pnlContainer.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents btnAction As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents lblNotificationDescription As System.Windows.Forms.Label
    Friend WithEvents lnkNotificationDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkNotificationClose As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlNotification As System.Windows.Forms.Panel
    Friend WithEvents pnlSelection As System.Windows.Forms.Panel
    Friend WithEvents pnlSelectExport As System.Windows.Forms.Panel
    Private WithEvents pnlFullFilePeoples As System.Windows.Forms.Panel
    Private WithEvents rbFullFilePeoples As System.Windows.Forms.RadioButton
    Private WithEvents label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents pnlContributions As System.Windows.Forms.Panel
    Private WithEvents rbContributions As System.Windows.Forms.RadioButton
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents pnlMaintenance As System.Windows.Forms.Panel
    Private WithEvents rbMaintenance As System.Windows.Forms.RadioButton
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents pnlFullFilePayrollAssess As System.Windows.Forms.Panel
    Private WithEvents rbFullFilePayrollAssess As System.Windows.Forms.RadioButton
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents btnBack As System.Windows.Forms.Button
    Private WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chkUseStaffNumber As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboPayPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboPayFrequency As System.Windows.Forms.ComboBox
    Friend WithEvents lblControl As System.Windows.Forms.Label
    Friend WithEvents cboPensionFund As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtExportPath As System.Windows.Forms.TextBox
    Friend WithEvents lblFirstElement As System.Windows.Forms.Label
    Friend WithEvents pnlContainer As System.Windows.Forms.Panel
    Friend WithEvents Browse As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chkExportAllPensions As System.Windows.Forms.CheckBox
End Class
