<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployeeAbsence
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
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.btnNextYear = New System.Windows.Forms.Button()
        Me.btnPreviousYear = New System.Windows.Forms.Button()
        Me.txtSMP = New System.Windows.Forms.TextBox()
        Me.txtShPP = New System.Windows.Forms.TextBox()
        Me.btnShPP = New System.Windows.Forms.Button()
        Me.btnSPP = New System.Windows.Forms.Button()
        Me.txtSPP = New System.Windows.Forms.TextBox()
        Me.btnSAP = New System.Windows.Forms.Button()
        Me.txtSAP = New System.Windows.Forms.TextBox()
        Me.btnSSP = New System.Windows.Forms.Button()
        Me.txtSSP = New System.Windows.Forms.TextBox()
        Me.btnHoliday = New System.Windows.Forms.Button()
        Me.btnAuthorisedHoliday = New System.Windows.Forms.Button()
        Me.txtAuthorisedHoliday = New System.Windows.Forms.TextBox()
        Me.btnUnauthorisedHoliday = New System.Windows.Forms.Button()
        Me.txtHoliday = New System.Windows.Forms.TextBox()
        Me.txtUnauthorisedHoliday = New System.Windows.Forms.TextBox()
        Me.btnSMP = New System.Windows.Forms.Button()
        Me.pnlEmployeeAbsence = New System.Windows.Forms.Panel()
        Me.mecEndDate = New System.Windows.Forms.MaskedTextBox()
        Me.mecStartDate = New System.Windows.Forms.MaskedTextBox()
        Me.lblEndDate = New System.Windows.Forms.Label()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.lblEmployeeAbsence = New System.Windows.Forms.Label()
        Me.txtAbsenceDescription = New System.Windows.Forms.TextBox()
        Me.pnlAbsenceType = New System.Windows.Forms.Panel()
        Me.txtKITDays = New System.Windows.Forms.TextBox()
        Me.btnKITDays = New System.Windows.Forms.Button()
        Me.txtPartnerShPP = New System.Windows.Forms.TextBox()
        Me.btnShPPPartner = New System.Windows.Forms.Button()
        Me.pnlAbsenceControls = New System.Windows.Forms.Panel()
        Me.pnlHoliday = New System.Windows.Forms.Panel()
        Me.txtHolidayValue = New System.Windows.Forms.TextBox()
        Me.lblHoliday = New System.Windows.Forms.Label()
        Me.mecEndDateHoliday = New System.Windows.Forms.MaskedTextBox()
        Me.mecStartDateHoliday = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlStatutory = New System.Windows.Forms.Panel()
        Me.mecStatutoryEndDate = New System.Windows.Forms.MaskedTextBox()
        Me.lblStatutoryEnd = New System.Windows.Forms.Label()
        Me.btnAdvanced = New System.Windows.Forms.Button()
        Me.pnlPaymentMethod = New System.Windows.Forms.Panel()
        Me.radNoAdjustment = New System.Windows.Forms.RadioButton()
        Me.radZeroiseBasicPay = New System.Windows.Forms.RadioButton()
        Me.radReduceBasicPay = New System.Windows.Forms.RadioButton()
        Me.lblPaymentMethod = New System.Windows.Forms.Label()
        Me.dtpExpectedDate = New System.Windows.Forms.DateTimePicker()
        Me.lblExpectedDate = New System.Windows.Forms.Label()
        Me.mecStatutoryStartDate = New System.Windows.Forms.MaskedTextBox()
        Me.lblStatutoryStart = New System.Windows.Forms.Label()
        Me.pnlNotification = New System.Windows.Forms.Panel()
        Me.lblFirstElement = New System.Windows.Forms.Label()
        Me.lnkNotificationClose = New System.Windows.Forms.LinkLabel()
        Me.lnkNotificationDetails = New System.Windows.Forms.LinkLabel()
        Me.lblNotificationDescription = New System.Windows.Forms.Label()
        Me.pnlFooter.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.pnlEmployeeAbsence.SuspendLayout()
        Me.pnlAbsenceType.SuspendLayout()
        Me.pnlAbsenceControls.SuspendLayout()
        Me.pnlHoliday.SuspendLayout()
        Me.pnlStatutory.SuspendLayout()
        Me.pnlPaymentMethod.SuspendLayout()
        Me.pnlNotification.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnDelete)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnSave)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 695)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1390, 80)
        Me.pnlFooter.TabIndex = 84
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.Enabled = False
        Me.btnDelete.FlatAppearance.BorderSize = 0
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnDelete.ForeColor = System.Drawing.Color.White
        Me.btnDelete.Location = New System.Drawing.Point(897, 20)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(158, 42)
        Me.btnDelete.TabIndex = 14
        Me.btnDelete.Tag = "MainAction"
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(1691, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.Enabled = False
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(1061, 20)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(158, 42)
        Me.btnSave.TabIndex = 11
        Me.btnSave.Tag = "MainAction"
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(1225, 20)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pnlHeader
        '
        Me.pnlHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader.AutoSize = True
        Me.pnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.pnlHeader.Controls.Add(Me.lblHeaderTitle)
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.MinimumSize = New System.Drawing.Size(60, 70)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1390, 70)
        Me.pnlHeader.TabIndex = 85
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(362, 18)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(232, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Employee Absence"
        Me.lblHeaderTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnNextYear
        '
        Me.btnNextYear.BackColor = System.Drawing.Color.White
        Me.btnNextYear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNextYear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnNextYear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNextYear.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNextYear.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnNextYear.Location = New System.Drawing.Point(996, 655)
        Me.btnNextYear.Name = "btnNextYear"
        Me.btnNextYear.Size = New System.Drawing.Size(33, 34)
        Me.btnNextYear.TabIndex = 86
        Me.btnNextYear.Tag = "SubAction"
        Me.btnNextYear.Text = ">"
        Me.btnNextYear.UseVisualStyleBackColor = False
        '
        'btnPreviousYear
        '
        Me.btnPreviousYear.BackColor = System.Drawing.Color.White
        Me.btnPreviousYear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPreviousYear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnPreviousYear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreviousYear.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreviousYear.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnPreviousYear.Location = New System.Drawing.Point(266, 655)
        Me.btnPreviousYear.Name = "btnPreviousYear"
        Me.btnPreviousYear.Size = New System.Drawing.Size(33, 34)
        Me.btnPreviousYear.TabIndex = 87
        Me.btnPreviousYear.Tag = "SubAction"
        Me.btnPreviousYear.Text = "<"
        Me.btnPreviousYear.UseVisualStyleBackColor = False
        '
        'txtSMP
        '
        Me.txtSMP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSMP.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtSMP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSMP.Location = New System.Drawing.Point(199, 254)
        Me.txtSMP.MaximumSize = New System.Drawing.Size(5, 25)
        Me.txtSMP.MinimumSize = New System.Drawing.Size(5, 25)
        Me.txtSMP.Name = "txtSMP"
        Me.txtSMP.Size = New System.Drawing.Size(5, 13)
        Me.txtSMP.TabIndex = 89
        Me.txtSMP.Tag = "Calendar01"
        '
        'txtShPP
        '
        Me.txtShPP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtShPP.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtShPP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtShPP.Location = New System.Drawing.Point(199, 130)
        Me.txtShPP.MaximumSize = New System.Drawing.Size(5, 25)
        Me.txtShPP.MinimumSize = New System.Drawing.Size(5, 25)
        Me.txtShPP.Name = "txtShPP"
        Me.txtShPP.Size = New System.Drawing.Size(5, 13)
        Me.txtShPP.TabIndex = 121
        Me.txtShPP.Tag = "Calendar02"
        '
        'btnShPP
        '
        Me.btnShPP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShPP.BackColor = System.Drawing.Color.White
        Me.btnShPP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnShPP.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnShPP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShPP.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnShPP.ForeColor = System.Drawing.Color.Black
        Me.btnShPP.Location = New System.Drawing.Point(6, 130)
        Me.btnShPP.Name = "btnShPP"
        Me.btnShPP.Size = New System.Drawing.Size(182, 27)
        Me.btnShPP.TabIndex = 122
        Me.btnShPP.Tag = "AbsenceCalendar02"
        Me.btnShPP.Text = "Shared Parental Pay (ShPP)"
        Me.btnShPP.UseVisualStyleBackColor = False
        '
        'btnSPP
        '
        Me.btnSPP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSPP.BackColor = System.Drawing.Color.White
        Me.btnSPP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSPP.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSPP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSPP.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnSPP.ForeColor = System.Drawing.Color.Black
        Me.btnSPP.Location = New System.Drawing.Point(6, 192)
        Me.btnSPP.Name = "btnSPP"
        Me.btnSPP.Size = New System.Drawing.Size(182, 27)
        Me.btnSPP.TabIndex = 123
        Me.btnSPP.Tag = "AbsenceCalendar03"
        Me.btnSPP.Text = "Statutory Paternity Pay"
        Me.btnSPP.UseVisualStyleBackColor = False
        '
        'txtSPP
        '
        Me.txtSPP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSPP.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtSPP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSPP.Location = New System.Drawing.Point(199, 192)
        Me.txtSPP.MaximumSize = New System.Drawing.Size(5, 25)
        Me.txtSPP.MinimumSize = New System.Drawing.Size(5, 25)
        Me.txtSPP.Name = "txtSPP"
        Me.txtSPP.Size = New System.Drawing.Size(5, 13)
        Me.txtSPP.TabIndex = 124
        Me.txtSPP.Tag = "Calendar03"
        '
        'btnSAP
        '
        Me.btnSAP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSAP.BackColor = System.Drawing.Color.White
        Me.btnSAP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSAP.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSAP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSAP.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnSAP.ForeColor = System.Drawing.Color.Black
        Me.btnSAP.Location = New System.Drawing.Point(6, 223)
        Me.btnSAP.Name = "btnSAP"
        Me.btnSAP.Size = New System.Drawing.Size(182, 27)
        Me.btnSAP.TabIndex = 125
        Me.btnSAP.Tag = "AbsenceCalendar04"
        Me.btnSAP.Text = "Statutory Adoption Pay"
        Me.btnSAP.UseVisualStyleBackColor = False
        '
        'txtSAP
        '
        Me.txtSAP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSAP.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtSAP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSAP.Location = New System.Drawing.Point(199, 223)
        Me.txtSAP.MaximumSize = New System.Drawing.Size(5, 25)
        Me.txtSAP.MinimumSize = New System.Drawing.Size(5, 25)
        Me.txtSAP.Name = "txtSAP"
        Me.txtSAP.Size = New System.Drawing.Size(5, 13)
        Me.txtSAP.TabIndex = 126
        Me.txtSAP.Tag = "Calendar04"
        '
        'btnSSP
        '
        Me.btnSSP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSSP.BackColor = System.Drawing.Color.White
        Me.btnSSP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSSP.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSSP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSSP.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnSSP.ForeColor = System.Drawing.Color.Black
        Me.btnSSP.Location = New System.Drawing.Point(6, 99)
        Me.btnSSP.Name = "btnSSP"
        Me.btnSSP.Size = New System.Drawing.Size(182, 27)
        Me.btnSSP.TabIndex = 127
        Me.btnSSP.Tag = "AbsenceCalendar05"
        Me.btnSSP.Text = "Statutory Sick Pay"
        Me.btnSSP.UseVisualStyleBackColor = False
        '
        'txtSSP
        '
        Me.txtSSP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSSP.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtSSP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSSP.Location = New System.Drawing.Point(199, 99)
        Me.txtSSP.MaximumSize = New System.Drawing.Size(5, 25)
        Me.txtSSP.MinimumSize = New System.Drawing.Size(5, 25)
        Me.txtSSP.Name = "txtSSP"
        Me.txtSSP.Size = New System.Drawing.Size(5, 13)
        Me.txtSSP.TabIndex = 128
        Me.txtSSP.Tag = "Calendar05"
        '
        'btnHoliday
        '
        Me.btnHoliday.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHoliday.BackColor = System.Drawing.Color.White
        Me.btnHoliday.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHoliday.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnHoliday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHoliday.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnHoliday.ForeColor = System.Drawing.Color.Black
        Me.btnHoliday.Location = New System.Drawing.Point(6, 6)
        Me.btnHoliday.Name = "btnHoliday"
        Me.btnHoliday.Size = New System.Drawing.Size(182, 27)
        Me.btnHoliday.TabIndex = 129
        Me.btnHoliday.Tag = "AbsenceCalendar06"
        Me.btnHoliday.Text = "Holiday"
        Me.btnHoliday.UseVisualStyleBackColor = False
        '
        'btnAuthorisedHoliday
        '
        Me.btnAuthorisedHoliday.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAuthorisedHoliday.BackColor = System.Drawing.Color.White
        Me.btnAuthorisedHoliday.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAuthorisedHoliday.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnAuthorisedHoliday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAuthorisedHoliday.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnAuthorisedHoliday.ForeColor = System.Drawing.Color.Black
        Me.btnAuthorisedHoliday.Location = New System.Drawing.Point(6, 37)
        Me.btnAuthorisedHoliday.Name = "btnAuthorisedHoliday"
        Me.btnAuthorisedHoliday.Size = New System.Drawing.Size(182, 27)
        Me.btnAuthorisedHoliday.TabIndex = 131
        Me.btnAuthorisedHoliday.Tag = "AbsenceCalendar07"
        Me.btnAuthorisedHoliday.Text = "Authorised Holiday"
        Me.btnAuthorisedHoliday.UseVisualStyleBackColor = False
        '
        'txtAuthorisedHoliday
        '
        Me.txtAuthorisedHoliday.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAuthorisedHoliday.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtAuthorisedHoliday.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAuthorisedHoliday.Location = New System.Drawing.Point(199, 37)
        Me.txtAuthorisedHoliday.MaximumSize = New System.Drawing.Size(5, 25)
        Me.txtAuthorisedHoliday.MinimumSize = New System.Drawing.Size(5, 25)
        Me.txtAuthorisedHoliday.Name = "txtAuthorisedHoliday"
        Me.txtAuthorisedHoliday.Size = New System.Drawing.Size(5, 13)
        Me.txtAuthorisedHoliday.TabIndex = 132
        Me.txtAuthorisedHoliday.Tag = "Calendar07"
        '
        'btnUnauthorisedHoliday
        '
        Me.btnUnauthorisedHoliday.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUnauthorisedHoliday.BackColor = System.Drawing.Color.White
        Me.btnUnauthorisedHoliday.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUnauthorisedHoliday.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnUnauthorisedHoliday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUnauthorisedHoliday.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnUnauthorisedHoliday.ForeColor = System.Drawing.Color.Black
        Me.btnUnauthorisedHoliday.Location = New System.Drawing.Point(6, 68)
        Me.btnUnauthorisedHoliday.Name = "btnUnauthorisedHoliday"
        Me.btnUnauthorisedHoliday.Size = New System.Drawing.Size(182, 27)
        Me.btnUnauthorisedHoliday.TabIndex = 133
        Me.btnUnauthorisedHoliday.Tag = "AbsenceCalendar08"
        Me.btnUnauthorisedHoliday.Text = "Unauthorised Holiday"
        Me.btnUnauthorisedHoliday.UseVisualStyleBackColor = False
        '
        'txtHoliday
        '
        Me.txtHoliday.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHoliday.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtHoliday.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHoliday.Location = New System.Drawing.Point(199, 6)
        Me.txtHoliday.MaximumSize = New System.Drawing.Size(5, 25)
        Me.txtHoliday.MinimumSize = New System.Drawing.Size(5, 25)
        Me.txtHoliday.Name = "txtHoliday"
        Me.txtHoliday.Size = New System.Drawing.Size(5, 13)
        Me.txtHoliday.TabIndex = 134
        Me.txtHoliday.Tag = "Calendar06"
        '
        'txtUnauthorisedHoliday
        '
        Me.txtUnauthorisedHoliday.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUnauthorisedHoliday.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtUnauthorisedHoliday.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUnauthorisedHoliday.Location = New System.Drawing.Point(199, 68)
        Me.txtUnauthorisedHoliday.MaximumSize = New System.Drawing.Size(5, 25)
        Me.txtUnauthorisedHoliday.MinimumSize = New System.Drawing.Size(5, 25)
        Me.txtUnauthorisedHoliday.Name = "txtUnauthorisedHoliday"
        Me.txtUnauthorisedHoliday.Size = New System.Drawing.Size(5, 13)
        Me.txtUnauthorisedHoliday.TabIndex = 137
        Me.txtUnauthorisedHoliday.Tag = "Calendar08"
        '
        'btnSMP
        '
        Me.btnSMP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSMP.BackColor = System.Drawing.Color.White
        Me.btnSMP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSMP.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSMP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSMP.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnSMP.ForeColor = System.Drawing.Color.Black
        Me.btnSMP.Location = New System.Drawing.Point(6, 254)
        Me.btnSMP.Name = "btnSMP"
        Me.btnSMP.Size = New System.Drawing.Size(182, 27)
        Me.btnSMP.TabIndex = 142
        Me.btnSMP.Tag = "AbsenceCalendar01"
        Me.btnSMP.Text = "Statutory Maternity Pay"
        Me.btnSMP.UseVisualStyleBackColor = False
        '
        'pnlEmployeeAbsence
        '
        Me.pnlEmployeeAbsence.Controls.Add(Me.mecEndDate)
        Me.pnlEmployeeAbsence.Controls.Add(Me.mecStartDate)
        Me.pnlEmployeeAbsence.Controls.Add(Me.lblEndDate)
        Me.pnlEmployeeAbsence.Controls.Add(Me.lblStartDate)
        Me.pnlEmployeeAbsence.Controls.Add(Me.lblEmployeeAbsence)
        Me.pnlEmployeeAbsence.Controls.Add(Me.txtAbsenceDescription)
        Me.pnlEmployeeAbsence.Location = New System.Drawing.Point(0, 0)
        Me.pnlEmployeeAbsence.Name = "pnlEmployeeAbsence"
        Me.pnlEmployeeAbsence.Size = New System.Drawing.Size(194, 187)
        Me.pnlEmployeeAbsence.TabIndex = 176
        Me.pnlEmployeeAbsence.Visible = False
        '
        'mecEndDate
        '
        Me.mecEndDate.Location = New System.Drawing.Point(91, 41)
        Me.mecEndDate.Mask = "##/##/####"
        Me.mecEndDate.Name = "mecEndDate"
        Me.mecEndDate.Size = New System.Drawing.Size(78, 20)
        Me.mecEndDate.TabIndex = 108
        '
        'mecStartDate
        '
        Me.mecStartDate.Location = New System.Drawing.Point(91, 9)
        Me.mecStartDate.Mask = "##/##/####"
        Me.mecStartDate.Name = "mecStartDate"
        Me.mecStartDate.Size = New System.Drawing.Size(78, 20)
        Me.mecStartDate.TabIndex = 107
        '
        'lblEndDate
        '
        Me.lblEndDate.AutoSize = True
        Me.lblEndDate.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblEndDate.Location = New System.Drawing.Point(4, 46)
        Me.lblEndDate.Name = "lblEndDate"
        Me.lblEndDate.Size = New System.Drawing.Size(54, 15)
        Me.lblEndDate.TabIndex = 106
        Me.lblEndDate.Tag = "h6"
        Me.lblEndDate.Text = "End Date"
        '
        'lblStartDate
        '
        Me.lblStartDate.AutoSize = True
        Me.lblStartDate.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblStartDate.Location = New System.Drawing.Point(4, 14)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(58, 15)
        Me.lblStartDate.TabIndex = 105
        Me.lblStartDate.Tag = "h6"
        Me.lblStartDate.Text = "Start Date"
        '
        'lblEmployeeAbsence
        '
        Me.lblEmployeeAbsence.AutoSize = True
        Me.lblEmployeeAbsence.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblEmployeeAbsence.Location = New System.Drawing.Point(4, 79)
        Me.lblEmployeeAbsence.Name = "lblEmployeeAbsence"
        Me.lblEmployeeAbsence.Size = New System.Drawing.Size(115, 15)
        Me.lblEmployeeAbsence.TabIndex = 1
        Me.lblEmployeeAbsence.Tag = "h6"
        Me.lblEmployeeAbsence.Text = "Absence Description"
        '
        'txtAbsenceDescription
        '
        Me.txtAbsenceDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAbsenceDescription.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtAbsenceDescription.Location = New System.Drawing.Point(7, 110)
        Me.txtAbsenceDescription.MaximumSize = New System.Drawing.Size(191, 77)
        Me.txtAbsenceDescription.MaxLength = 60
        Me.txtAbsenceDescription.Multiline = True
        Me.txtAbsenceDescription.Name = "txtAbsenceDescription"
        Me.txtAbsenceDescription.Size = New System.Drawing.Size(164, 77)
        Me.txtAbsenceDescription.TabIndex = 0
        Me.txtAbsenceDescription.Tag = "h5"
        '
        'pnlAbsenceType
        '
        Me.pnlAbsenceType.Controls.Add(Me.txtKITDays)
        Me.pnlAbsenceType.Controls.Add(Me.btnKITDays)
        Me.pnlAbsenceType.Controls.Add(Me.txtPartnerShPP)
        Me.pnlAbsenceType.Controls.Add(Me.btnShPPPartner)
        Me.pnlAbsenceType.Controls.Add(Me.btnAuthorisedHoliday)
        Me.pnlAbsenceType.Controls.Add(Me.txtSMP)
        Me.pnlAbsenceType.Controls.Add(Me.txtShPP)
        Me.pnlAbsenceType.Controls.Add(Me.btnSMP)
        Me.pnlAbsenceType.Controls.Add(Me.btnShPP)
        Me.pnlAbsenceType.Controls.Add(Me.txtUnauthorisedHoliday)
        Me.pnlAbsenceType.Controls.Add(Me.btnSPP)
        Me.pnlAbsenceType.Controls.Add(Me.txtHoliday)
        Me.pnlAbsenceType.Controls.Add(Me.txtSPP)
        Me.pnlAbsenceType.Controls.Add(Me.btnUnauthorisedHoliday)
        Me.pnlAbsenceType.Controls.Add(Me.btnSAP)
        Me.pnlAbsenceType.Controls.Add(Me.txtAuthorisedHoliday)
        Me.pnlAbsenceType.Controls.Add(Me.txtSAP)
        Me.pnlAbsenceType.Controls.Add(Me.btnSSP)
        Me.pnlAbsenceType.Controls.Add(Me.btnHoliday)
        Me.pnlAbsenceType.Controls.Add(Me.txtSSP)
        Me.pnlAbsenceType.Location = New System.Drawing.Point(0, 82)
        Me.pnlAbsenceType.Name = "pnlAbsenceType"
        Me.pnlAbsenceType.Size = New System.Drawing.Size(209, 322)
        Me.pnlAbsenceType.TabIndex = 177
        '
        'txtKITDays
        '
        Me.txtKITDays.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKITDays.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtKITDays.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtKITDays.Location = New System.Drawing.Point(199, 285)
        Me.txtKITDays.MaximumSize = New System.Drawing.Size(5, 25)
        Me.txtKITDays.MinimumSize = New System.Drawing.Size(5, 25)
        Me.txtKITDays.Name = "txtKITDays"
        Me.txtKITDays.Size = New System.Drawing.Size(5, 13)
        Me.txtKITDays.TabIndex = 146
        Me.txtKITDays.Tag = "Calendar10"
        '
        'btnKITDays
        '
        Me.btnKITDays.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnKITDays.BackColor = System.Drawing.Color.White
        Me.btnKITDays.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKITDays.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnKITDays.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKITDays.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnKITDays.ForeColor = System.Drawing.Color.Black
        Me.btnKITDays.Location = New System.Drawing.Point(6, 285)
        Me.btnKITDays.Name = "btnKITDays"
        Me.btnKITDays.Size = New System.Drawing.Size(182, 27)
        Me.btnKITDays.TabIndex = 145
        Me.btnKITDays.Tag = "AbsenceCalendar10"
        Me.btnKITDays.Text = "KIT Days"
        Me.btnKITDays.UseVisualStyleBackColor = False
        '
        'txtPartnerShPP
        '
        Me.txtPartnerShPP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPartnerShPP.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtPartnerShPP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPartnerShPP.Location = New System.Drawing.Point(199, 161)
        Me.txtPartnerShPP.MaximumSize = New System.Drawing.Size(5, 25)
        Me.txtPartnerShPP.MinimumSize = New System.Drawing.Size(5, 25)
        Me.txtPartnerShPP.Name = "txtPartnerShPP"
        Me.txtPartnerShPP.Size = New System.Drawing.Size(5, 13)
        Me.txtPartnerShPP.TabIndex = 144
        Me.txtPartnerShPP.Tag = "Calendar09"
        '
        'btnShPPPartner
        '
        Me.btnShPPPartner.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShPPPartner.BackColor = System.Drawing.Color.White
        Me.btnShPPPartner.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnShPPPartner.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnShPPPartner.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShPPPartner.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnShPPPartner.ForeColor = System.Drawing.Color.Black
        Me.btnShPPPartner.Location = New System.Drawing.Point(6, 161)
        Me.btnShPPPartner.Name = "btnShPPPartner"
        Me.btnShPPPartner.Size = New System.Drawing.Size(182, 27)
        Me.btnShPPPartner.TabIndex = 143
        Me.btnShPPPartner.Tag = "AbsenceCalendar09"
        Me.btnShPPPartner.Text = "Partner's ShPP"
        Me.btnShPPPartner.UseVisualStyleBackColor = False
        '
        'pnlAbsenceControls
        '
        Me.pnlAbsenceControls.Controls.Add(Me.pnlEmployeeAbsence)
        Me.pnlAbsenceControls.Controls.Add(Me.pnlHoliday)
        Me.pnlAbsenceControls.Location = New System.Drawing.Point(1181, 118)
        Me.pnlAbsenceControls.Name = "pnlAbsenceControls"
        Me.pnlAbsenceControls.Size = New System.Drawing.Size(209, 218)
        Me.pnlAbsenceControls.TabIndex = 178
        '
        'pnlHoliday
        '
        Me.pnlHoliday.Controls.Add(Me.txtHolidayValue)
        Me.pnlHoliday.Controls.Add(Me.lblHoliday)
        Me.pnlHoliday.Controls.Add(Me.mecEndDateHoliday)
        Me.pnlHoliday.Controls.Add(Me.mecStartDateHoliday)
        Me.pnlHoliday.Controls.Add(Me.Label1)
        Me.pnlHoliday.Controls.Add(Me.Label2)
        Me.pnlHoliday.Location = New System.Drawing.Point(0, 0)
        Me.pnlHoliday.Name = "pnlHoliday"
        Me.pnlHoliday.Size = New System.Drawing.Size(194, 187)
        Me.pnlHoliday.TabIndex = 177
        '
        'txtHolidayValue
        '
        Me.txtHolidayValue.Location = New System.Drawing.Point(6, 106)
        Me.txtHolidayValue.Name = "txtHolidayValue"
        Me.txtHolidayValue.Size = New System.Drawing.Size(78, 20)
        Me.txtHolidayValue.TabIndex = 114
        Me.txtHolidayValue.Tag = "h6"
        '
        'lblHoliday
        '
        Me.lblHoliday.AutoSize = True
        Me.lblHoliday.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblHoliday.Location = New System.Drawing.Point(3, 78)
        Me.lblHoliday.Name = "lblHoliday"
        Me.lblHoliday.Size = New System.Drawing.Size(48, 15)
        Me.lblHoliday.TabIndex = 113
        Me.lblHoliday.Tag = "h6"
        Me.lblHoliday.Text = "Holiday"
        '
        'mecEndDateHoliday
        '
        Me.mecEndDateHoliday.Location = New System.Drawing.Point(94, 42)
        Me.mecEndDateHoliday.Mask = "##/##/####"
        Me.mecEndDateHoliday.Name = "mecEndDateHoliday"
        Me.mecEndDateHoliday.Size = New System.Drawing.Size(78, 20)
        Me.mecEndDateHoliday.TabIndex = 112
        '
        'mecStartDateHoliday
        '
        Me.mecStartDateHoliday.Location = New System.Drawing.Point(94, 10)
        Me.mecStartDateHoliday.Mask = "##/##/####"
        Me.mecStartDateHoliday.Name = "mecStartDateHoliday"
        Me.mecStartDateHoliday.Size = New System.Drawing.Size(78, 20)
        Me.mecStartDateHoliday.TabIndex = 111
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(3, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 15)
        Me.Label1.TabIndex = 110
        Me.Label1.Tag = "h6"
        Me.Label1.Text = "End Date"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(3, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 15)
        Me.Label2.TabIndex = 109
        Me.Label2.Tag = "h6"
        Me.Label2.Text = "Start Date"
        '
        'pnlStatutory
        '
        Me.pnlStatutory.Controls.Add(Me.mecStatutoryEndDate)
        Me.pnlStatutory.Controls.Add(Me.lblStatutoryEnd)
        Me.pnlStatutory.Controls.Add(Me.btnAdvanced)
        Me.pnlStatutory.Controls.Add(Me.pnlPaymentMethod)
        Me.pnlStatutory.Controls.Add(Me.lblPaymentMethod)
        Me.pnlStatutory.Controls.Add(Me.dtpExpectedDate)
        Me.pnlStatutory.Controls.Add(Me.lblExpectedDate)
        Me.pnlStatutory.Controls.Add(Me.mecStatutoryStartDate)
        Me.pnlStatutory.Controls.Add(Me.lblStatutoryStart)
        Me.pnlStatutory.Location = New System.Drawing.Point(1182, 342)
        Me.pnlStatutory.Name = "pnlStatutory"
        Me.pnlStatutory.Size = New System.Drawing.Size(208, 220)
        Me.pnlStatutory.TabIndex = 179
        '
        'mecStatutoryEndDate
        '
        Me.mecStatutoryEndDate.Location = New System.Drawing.Point(108, 36)
        Me.mecStatutoryEndDate.Mask = "##/##/####"
        Me.mecStatutoryEndDate.Name = "mecStatutoryEndDate"
        Me.mecStatutoryEndDate.Size = New System.Drawing.Size(86, 20)
        Me.mecStatutoryEndDate.TabIndex = 134
        '
        'lblStatutoryEnd
        '
        Me.lblStatutoryEnd.AutoSize = True
        Me.lblStatutoryEnd.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblStatutoryEnd.Location = New System.Drawing.Point(6, 37)
        Me.lblStatutoryEnd.Name = "lblStatutoryEnd"
        Me.lblStatutoryEnd.Size = New System.Drawing.Size(77, 15)
        Me.lblStatutoryEnd.TabIndex = 133
        Me.lblStatutoryEnd.Tag = "h6"
        Me.lblStatutoryEnd.Text = "Paternity End"
        '
        'btnAdvanced
        '
        Me.btnAdvanced.BackColor = System.Drawing.Color.White
        Me.btnAdvanced.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAdvanced.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnAdvanced.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdvanced.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdvanced.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnAdvanced.Location = New System.Drawing.Point(96, 193)
        Me.btnAdvanced.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAdvanced.Name = "btnAdvanced"
        Me.btnAdvanced.Size = New System.Drawing.Size(98, 27)
        Me.btnAdvanced.TabIndex = 132
        Me.btnAdvanced.Tag = ""
        Me.btnAdvanced.Text = "Advanced"
        Me.btnAdvanced.UseVisualStyleBackColor = False
        '
        'pnlPaymentMethod
        '
        Me.pnlPaymentMethod.Controls.Add(Me.radNoAdjustment)
        Me.pnlPaymentMethod.Controls.Add(Me.radZeroiseBasicPay)
        Me.pnlPaymentMethod.Controls.Add(Me.radReduceBasicPay)
        Me.pnlPaymentMethod.Location = New System.Drawing.Point(5, 115)
        Me.pnlPaymentMethod.Name = "pnlPaymentMethod"
        Me.pnlPaymentMethod.Size = New System.Drawing.Size(200, 75)
        Me.pnlPaymentMethod.TabIndex = 116
        '
        'radNoAdjustment
        '
        Me.radNoAdjustment.AutoSize = True
        Me.radNoAdjustment.Location = New System.Drawing.Point(1, 49)
        Me.radNoAdjustment.Name = "radNoAdjustment"
        Me.radNoAdjustment.Size = New System.Drawing.Size(147, 17)
        Me.radNoAdjustment.TabIndex = 2
        Me.radNoAdjustment.Tag = "h6"
        Me.radNoAdjustment.Text = "Pay Basic Pay as Entered"
        Me.radNoAdjustment.UseVisualStyleBackColor = True
        '
        'radZeroiseBasicPay
        '
        Me.radZeroiseBasicPay.AutoSize = True
        Me.radZeroiseBasicPay.Location = New System.Drawing.Point(1, 26)
        Me.radZeroiseBasicPay.Name = "radZeroiseBasicPay"
        Me.radZeroiseBasicPay.Size = New System.Drawing.Size(130, 17)
        Me.radZeroiseBasicPay.TabIndex = 1
        Me.radZeroiseBasicPay.Tag = "h6"
        Me.radZeroiseBasicPay.Text = "Do Not Pay Basic Pay"
        Me.radZeroiseBasicPay.UseVisualStyleBackColor = True
        '
        'radReduceBasicPay
        '
        Me.radReduceBasicPay.AutoSize = True
        Me.radReduceBasicPay.Checked = True
        Me.radReduceBasicPay.Location = New System.Drawing.Point(1, 3)
        Me.radReduceBasicPay.Name = "radReduceBasicPay"
        Me.radReduceBasicPay.Size = New System.Drawing.Size(172, 17)
        Me.radReduceBasicPay.TabIndex = 0
        Me.radReduceBasicPay.TabStop = True
        Me.radReduceBasicPay.Tag = "h6"
        Me.radReduceBasicPay.Text = "Reduce Basic Pay by Statutory"
        Me.radReduceBasicPay.UseVisualStyleBackColor = True
        '
        'lblPaymentMethod
        '
        Me.lblPaymentMethod.AutoSize = True
        Me.lblPaymentMethod.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblPaymentMethod.Location = New System.Drawing.Point(6, 97)
        Me.lblPaymentMethod.Name = "lblPaymentMethod"
        Me.lblPaymentMethod.Size = New System.Drawing.Size(99, 15)
        Me.lblPaymentMethod.TabIndex = 115
        Me.lblPaymentMethod.Tag = "h6"
        Me.lblPaymentMethod.Text = "Payment Method"
        '
        'dtpExpectedDate
        '
        Me.dtpExpectedDate.Location = New System.Drawing.Point(107, 64)
        Me.dtpExpectedDate.Name = "dtpExpectedDate"
        Me.dtpExpectedDate.Size = New System.Drawing.Size(86, 20)
        Me.dtpExpectedDate.TabIndex = 110
        '
        'lblExpectedDate
        '
        Me.lblExpectedDate.AutoSize = True
        Me.lblExpectedDate.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblExpectedDate.Location = New System.Drawing.Point(3, 69)
        Me.lblExpectedDate.Name = "lblExpectedDate"
        Me.lblExpectedDate.Size = New System.Drawing.Size(81, 15)
        Me.lblExpectedDate.TabIndex = 109
        Me.lblExpectedDate.Tag = "h6"
        Me.lblExpectedDate.Text = "Expected DOB"
        '
        'mecStatutoryStartDate
        '
        Me.mecStatutoryStartDate.Location = New System.Drawing.Point(108, 10)
        Me.mecStatutoryStartDate.Mask = "##/##/####"
        Me.mecStatutoryStartDate.Name = "mecStatutoryStartDate"
        Me.mecStatutoryStartDate.Size = New System.Drawing.Size(86, 20)
        Me.mecStatutoryStartDate.TabIndex = 108
        '
        'lblStatutoryStart
        '
        Me.lblStatutoryStart.AutoSize = True
        Me.lblStatutoryStart.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblStatutoryStart.Location = New System.Drawing.Point(6, 12)
        Me.lblStatutoryStart.Name = "lblStatutoryStart"
        Me.lblStatutoryStart.Size = New System.Drawing.Size(81, 15)
        Me.lblStatutoryStart.TabIndex = 107
        Me.lblStatutoryStart.Tag = "h6"
        Me.lblStatutoryStart.Text = "Paternity Start"
        '
        'pnlNotification
        '
        Me.pnlNotification.BackColor = System.Drawing.Color.DodgerBlue
        Me.pnlNotification.Controls.Add(Me.lblFirstElement)
        Me.pnlNotification.Controls.Add(Me.lnkNotificationClose)
        Me.pnlNotification.Controls.Add(Me.lnkNotificationDetails)
        Me.pnlNotification.Controls.Add(Me.lblNotificationDescription)
        Me.pnlNotification.Location = New System.Drawing.Point(0, 70)
        Me.pnlNotification.Name = "pnlNotification"
        Me.pnlNotification.Size = New System.Drawing.Size(1390, 42)
        Me.pnlNotification.TabIndex = 180
        '
        'lblFirstElement
        '
        Me.lblFirstElement.AutoSize = True
        Me.lblFirstElement.Location = New System.Drawing.Point(8, 0)
        Me.lblFirstElement.Name = "lblFirstElement"
        Me.lblFirstElement.Size = New System.Drawing.Size(0, 13)
        Me.lblFirstElement.TabIndex = 111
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
        Me.lnkNotificationClose.Location = New System.Drawing.Point(1368, 14)
        Me.lnkNotificationClose.Name = "lnkNotificationClose"
        Me.lnkNotificationClose.Size = New System.Drawing.Size(19, 20)
        Me.lnkNotificationClose.TabIndex = 3
        Me.lnkNotificationClose.TabStop = True
        Me.lnkNotificationClose.Text = "X"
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
        'frmEmployeeAbsence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1390, 775)
        Me.Controls.Add(Me.pnlNotification)
        Me.Controls.Add(Me.pnlStatutory)
        Me.Controls.Add(Me.pnlAbsenceControls)
        Me.Controls.Add(Me.pnlAbsenceType)
        Me.Controls.Add(Me.btnPreviousYear)
        Me.Controls.Add(Me.btnNextYear)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlFooter)
        Me.Name = mstr_MODULE_NAME
        Me.Text = "Employee Absence"
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlEmployeeAbsence.ResumeLayout(False)
        Me.pnlEmployeeAbsence.PerformLayout()
        Me.pnlAbsenceType.ResumeLayout(False)
        Me.pnlAbsenceType.PerformLayout()
        Me.pnlAbsenceControls.ResumeLayout(False)
        Me.pnlHoliday.ResumeLayout(False)
        Me.pnlHoliday.PerformLayout()
        Me.pnlStatutory.ResumeLayout(False)
        Me.pnlStatutory.PerformLayout()
        Me.pnlPaymentMethod.ResumeLayout(False)
        Me.pnlPaymentMethod.PerformLayout()
        Me.pnlNotification.ResumeLayout(False)
        Me.pnlNotification.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents btnSave As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents btnNextYear As System.Windows.Forms.Button
    Private WithEvents btnPreviousYear As System.Windows.Forms.Button
    Friend WithEvents txtSMP As System.Windows.Forms.TextBox
    Friend WithEvents txtShPP As System.Windows.Forms.TextBox
    Private WithEvents btnShPP As System.Windows.Forms.Button
    Private WithEvents btnSPP As System.Windows.Forms.Button
    Friend WithEvents txtSPP As System.Windows.Forms.TextBox
    Private WithEvents btnSAP As System.Windows.Forms.Button
    Friend WithEvents txtSAP As System.Windows.Forms.TextBox
    Private WithEvents btnSSP As System.Windows.Forms.Button
    Friend WithEvents txtSSP As System.Windows.Forms.TextBox
    Private WithEvents btnHoliday As System.Windows.Forms.Button
    Private WithEvents btnAuthorisedHoliday As System.Windows.Forms.Button
    Friend WithEvents txtAuthorisedHoliday As System.Windows.Forms.TextBox
    Private WithEvents btnUnauthorisedHoliday As System.Windows.Forms.Button
    Friend WithEvents txtHoliday As System.Windows.Forms.TextBox
    Friend WithEvents txtUnauthorisedHoliday As System.Windows.Forms.TextBox
    Private WithEvents btnSMP As System.Windows.Forms.Button
    Friend WithEvents pnlEmployeeAbsence As System.Windows.Forms.Panel
    Friend WithEvents txtAbsenceDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblEmployeeAbsence As System.Windows.Forms.Label
    Private WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents mecEndDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mecStartDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents pnlAbsenceType As System.Windows.Forms.Panel
    Friend WithEvents pnlAbsenceControls As System.Windows.Forms.Panel
    Friend WithEvents pnlHoliday As System.Windows.Forms.Panel
    Friend WithEvents lblHoliday As System.Windows.Forms.Label
    Friend WithEvents mecEndDateHoliday As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mecStartDateHoliday As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtHolidayValue As System.Windows.Forms.TextBox
    Friend WithEvents txtPartnerShPP As System.Windows.Forms.TextBox
    Private WithEvents btnShPPPartner As System.Windows.Forms.Button
    Friend WithEvents pnlStatutory As System.Windows.Forms.Panel
    Friend WithEvents lblStatutoryStart As System.Windows.Forms.Label
    Friend WithEvents dtpExpectedDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblExpectedDate As System.Windows.Forms.Label
    Friend WithEvents mecStatutoryStartDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents pnlPaymentMethod As System.Windows.Forms.Panel
    Friend WithEvents radReduceBasicPay As System.Windows.Forms.RadioButton
    Friend WithEvents lblPaymentMethod As System.Windows.Forms.Label
    Private WithEvents btnAdvanced As System.Windows.Forms.Button
    Friend WithEvents radZeroiseBasicPay As System.Windows.Forms.RadioButton
    Friend WithEvents radNoAdjustment As System.Windows.Forms.RadioButton
    Friend WithEvents txtKITDays As System.Windows.Forms.TextBox
    Private WithEvents btnKITDays As System.Windows.Forms.Button
    Friend WithEvents mecStatutoryEndDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblStatutoryEnd As System.Windows.Forms.Label
    Friend WithEvents pnlNotification As System.Windows.Forms.Panel
    Friend WithEvents lblFirstElement As System.Windows.Forms.Label
    Friend WithEvents lnkNotificationClose As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkNotificationDetails As System.Windows.Forms.LinkLabel
    Private WithEvents lblNotificationDescription As System.Windows.Forms.Label
End Class
