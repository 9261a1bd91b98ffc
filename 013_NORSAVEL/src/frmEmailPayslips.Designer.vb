<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmailPayslips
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
        Me.lblHeaderTitle = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.radEmailCompany = New System.Windows.Forms.RadioButton
        Me.radEmailEmployees = New System.Windows.Forms.RadioButton
        Me.Label8 = New System.Windows.Forms.Label
        Me.radSendUnsent = New System.Windows.Forms.RadioButton
        Me.radSendAll = New System.Windows.Forms.RadioButton
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkPasswordProtect = New System.Windows.Forms.CheckBox
        Me.pnlStep1 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.lblPayFrequency = New System.Windows.Forms.Label
        Me.cboPayFrequency = New System.Windows.Forms.ComboBox
        Me.lblPeriodFrom = New System.Windows.Forms.Label
        Me.cboPeriodFrom = New System.Windows.Forms.ComboBox
        Me.lblPeriodTo = New System.Windows.Forms.Label
        Me.cboPeriodTo = New System.Windows.Forms.ComboBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.pnlStep2 = New System.Windows.Forms.Panel
        Me.btnAddPlaceholder = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.lstPlaceholders = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtMessage = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtSubject = New System.Windows.Forms.TextBox
        Me.pnlStep3 = New System.Windows.Forms.Panel
        Me.pnlContainer = New System.Windows.Forms.Panel
        Me.lblSelectionNoResult = New System.Windows.Forms.Label
        Me.dgvEmailEmployees = New System.Windows.Forms.DataGridView
        Me.btnActionPayslips = New System.Windows.Forms.Button
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.btnBack = New System.Windows.Forms.Button
        Me.pnlHR = New System.Windows.Forms.Panel
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.pnlStep1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlStep2.SuspendLayout()
        Me.pnlStep3.SuspendLayout()
        Me.pnlContainer.SuspendLayout()
        CType(Me.dgvEmailEmployees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Lucida Sans", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(28, 20)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(426, 33)
        Me.lblHeaderTitle.TabIndex = 2
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Step 1 - Distribution Settings"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(314, 18)
        Me.Label7.TabIndex = 6
        Me.Label7.Tag = "h4"
        Me.Label7.Text = "Who would you like to send the payslips to?"
        '
        'radEmailCompany
        '
        Me.radEmailCompany.AutoSize = True
        Me.radEmailCompany.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radEmailCompany.Location = New System.Drawing.Point(17, 9)
        Me.radEmailCompany.Name = "radEmailCompany"
        Me.radEmailCompany.Size = New System.Drawing.Size(241, 18)
        Me.radEmailCompany.TabIndex = 1
        Me.radEmailCompany.TabStop = True
        Me.radEmailCompany.Tag = "controltitle"
        Me.radEmailCompany.Text = "Company (Single PDF to company)"
        Me.radEmailCompany.UseVisualStyleBackColor = True
        '
        'radEmailEmployees
        '
        Me.radEmailEmployees.AutoSize = True
        Me.radEmailEmployees.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radEmailEmployees.Location = New System.Drawing.Point(17, 37)
        Me.radEmailEmployees.Name = "radEmailEmployees"
        Me.radEmailEmployees.Size = New System.Drawing.Size(312, 18)
        Me.radEmailEmployees.TabIndex = 2
        Me.radEmailEmployees.TabStop = True
        Me.radEmailEmployees.Tag = "controltitle"
        Me.radEmailEmployees.Text = "Employees (Individual PDF to each employee)"
        Me.radEmailEmployees.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 119)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(295, 18)
        Me.Label8.TabIndex = 9
        Me.Label8.Tag = "h4"
        Me.Label8.Text = "Which payslips would you like to send?"
        '
        'radSendUnsent
        '
        Me.radSendUnsent.AutoSize = True
        Me.radSendUnsent.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSendUnsent.Location = New System.Drawing.Point(16, 40)
        Me.radSendUnsent.Name = "radSendUnsent"
        Me.radSendUnsent.Size = New System.Drawing.Size(364, 18)
        Me.radSendUnsent.TabIndex = 9
        Me.radSendUnsent.TabStop = True
        Me.radSendUnsent.Tag = "controltitle"
        Me.radSendUnsent.Text = "Payslips that have not been emailed"
        Me.radSendUnsent.UseVisualStyleBackColor = True
        '
        'radSendAll
        '
        Me.radSendAll.AutoSize = True
        Me.radSendAll.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSendAll.Location = New System.Drawing.Point(16, 10)
        Me.radSendAll.Name = "radSendAll"
        Me.radSendAll.Size = New System.Drawing.Size(166, 18)
        Me.radSendAll.TabIndex = 8
        Me.radSendAll.TabStop = True
        Me.radSendAll.Tag = "controltitle"
        Me.radSendAll.Text = "All payslips for this period"
        Me.radSendAll.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 235)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(195, 18)
        Me.Label9.TabIndex = 12
        Me.Label9.Tag = "h4"
        Me.Label9.Text = "PDF password protection"
        '
        'chkPasswordProtect
        '
        Me.chkPasswordProtect.AutoSize = True
        Me.chkPasswordProtect.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPasswordProtect.Location = New System.Drawing.Point(633, 330)
        Me.chkPasswordProtect.Name = "chkPasswordProtect"
        Me.chkPasswordProtect.Size = New System.Drawing.Size(165, 18)
        Me.chkPasswordProtect.TabIndex = 10
        Me.chkPasswordProtect.Text = "Password Protect PDF"
        Me.chkPasswordProtect.UseVisualStyleBackColor = True
        Me.chkPasswordProtect.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(498, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(300, 18)
        Me.Label10.TabIndex = 20
        Me.Label10.Tag = "h4"
        Me.Label10.Text = "Which pay period would you like to send?"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lblPayFrequency)
        Me.Panel4.Controls.Add(Me.cboPayFrequency)
        Me.Panel4.Controls.Add(Me.lblPeriodFrom)
        Me.Panel4.Controls.Add(Me.cboPeriodFrom)
        Me.Panel4.Controls.Add(Me.lblPeriodTo)
        Me.Panel4.Controls.Add(Me.cboPeriodTo)
        Me.Panel4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Location = New System.Drawing.Point(500, 28)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(320, 105)
        Me.Panel4.TabIndex = 21
        '
        'lblPayFrequency
        '
        Me.lblPayFrequency.AutoSize = True
        Me.lblPayFrequency.Location = New System.Drawing.Point(8, 12)
        Me.lblPayFrequency.Name = "lblPayFrequency"
        Me.lblPayFrequency.Size = New System.Drawing.Size(100, 14)
        Me.lblPayFrequency.TabIndex = 0
        Me.lblPayFrequency.Tag = "controltitle"
        Me.lblPayFrequency.Text = "Pay Frequency"
        '
        'cboPayFrequency
        '
        Me.cboPayFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayFrequency.FormattingEnabled = True
        Me.cboPayFrequency.Location = New System.Drawing.Point(120, 9)
        Me.cboPayFrequency.Name = "cboPayFrequency"
        Me.cboPayFrequency.Size = New System.Drawing.Size(180, 22)
        Me.cboPayFrequency.TabIndex = 1
        '
        'lblPeriodFrom
        '
        Me.lblPeriodFrom.AutoSize = True
        Me.lblPeriodFrom.Location = New System.Drawing.Point(8, 44)
        Me.lblPeriodFrom.Name = "lblPeriodFrom"
        Me.lblPeriodFrom.Size = New System.Drawing.Size(100, 14)
        Me.lblPeriodFrom.TabIndex = 2
        Me.lblPeriodFrom.Tag = "controltitle"
        Me.lblPeriodFrom.Text = "Pay Period From"
        '
        'cboPeriodFrom
        '
        Me.cboPeriodFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriodFrom.FormattingEnabled = True
        Me.cboPeriodFrom.Location = New System.Drawing.Point(120, 41)
        Me.cboPeriodFrom.Name = "cboPeriodFrom"
        Me.cboPeriodFrom.Size = New System.Drawing.Size(70, 22)
        Me.cboPeriodFrom.TabIndex = 3
        '
        'lblPeriodTo
        '
        Me.lblPeriodTo.AutoSize = True
        Me.lblPeriodTo.Location = New System.Drawing.Point(8, 76)
        Me.lblPeriodTo.Name = "lblPeriodTo"
        Me.lblPeriodTo.Size = New System.Drawing.Size(100, 14)
        Me.lblPeriodTo.TabIndex = 4
        Me.lblPeriodTo.Tag = "controltitle"
        Me.lblPeriodTo.Text = "Pay Period To"
        '
        'cboPeriodTo
        '
        Me.cboPeriodTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriodTo.FormattingEnabled = True
        Me.cboPeriodTo.Location = New System.Drawing.Point(120, 73)
        Me.cboPeriodTo.Name = "cboPeriodTo"
        Me.cboPeriodTo.Size = New System.Drawing.Size(70, 22)
        Me.cboPeriodTo.TabIndex = 5
        '
        'pnlStep1
        '
        Me.pnlStep1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStep1.Controls.Add(Me.lblPassword)
        Me.pnlStep1.Controls.Add(Me.Panel1)
        Me.pnlStep1.Controls.Add(Me.Panel2)
        Me.pnlStep1.Controls.Add(Me.Label7)
        Me.pnlStep1.Controls.Add(Me.Label8)
        Me.pnlStep1.Controls.Add(Me.chkPasswordProtect)
        Me.pnlStep1.Controls.Add(Me.Label9)
        Me.pnlStep1.Controls.Add(Me.Label10)
        Me.pnlStep1.Controls.Add(Me.Panel4)
        Me.pnlStep1.Location = New System.Drawing.Point(12, 84)
        Me.pnlStep1.Name = "pnlStep1"
        Me.pnlStep1.Size = New System.Drawing.Size(840, 459)
        Me.pnlStep1.TabIndex = 18
        '
        'lblPassword
        '
        Me.lblPassword.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.lblPassword.Location = New System.Drawing.Point(26, 263)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(417, 37)
        Me.lblPassword.TabIndex = 20
        Me.lblPassword.Text = "Each employee has an individual password. This can be adjusted within Employee Ma" & _
            "intenance > Personal."
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.radEmailEmployees)
        Me.Panel1.Controls.Add(Me.radEmailCompany)
        Me.Panel1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(10, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(457, 69)
        Me.Panel1.TabIndex = 19
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.radSendUnsent)
        Me.Panel2.Controls.Add(Me.radSendAll)
        Me.Panel2.Location = New System.Drawing.Point(10, 142)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(458, 71)
        Me.Panel2.TabIndex = 18
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(143, Byte), Integer))
        Me.Panel3.Controls.Add(Me.lblHeaderTitle)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(864, 77)
        Me.Panel3.TabIndex = 19
        '
        'pnlStep2
        '
        Me.pnlStep2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStep2.Controls.Add(Me.btnAddPlaceholder)
        Me.pnlStep2.Controls.Add(Me.Label3)
        Me.pnlStep2.Controls.Add(Me.lstPlaceholders)
        Me.pnlStep2.Controls.Add(Me.Label2)
        Me.pnlStep2.Controls.Add(Me.txtMessage)
        Me.pnlStep2.Controls.Add(Me.Label1)
        Me.pnlStep2.Controls.Add(Me.txtSubject)
        Me.pnlStep2.Location = New System.Drawing.Point(12, 83)
        Me.pnlStep2.Name = "pnlStep2"
        Me.pnlStep2.Size = New System.Drawing.Size(840, 460)
        Me.pnlStep2.TabIndex = 20
        Me.pnlStep2.Visible = False
        '
        'btnAddPlaceholder
        '
        Me.btnAddPlaceholder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddPlaceholder.BackColor = System.Drawing.Color.White
        Me.btnAddPlaceholder.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddPlaceholder.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnAddPlaceholder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddPlaceholder.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnAddPlaceholder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnAddPlaceholder.Location = New System.Drawing.Point(652, 401)
        Me.btnAddPlaceholder.Name = "btnAddPlaceholder"
        Me.btnAddPlaceholder.Size = New System.Drawing.Size(168, 38)
        Me.btnAddPlaceholder.TabIndex = 34
        Me.btnAddPlaceholder.Tag = "SubAction"
        Me.btnAddPlaceholder.Text = "Add Placeholder"
        Me.btnAddPlaceholder.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(649, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 18)
        Me.Label3.TabIndex = 5
        Me.Label3.Tag = "controltitle"
        Me.Label3.Text = "Placeholders:"
        '
        'lstPlaceholders
        '
        Me.lstPlaceholders.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstPlaceholders.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstPlaceholders.ForeColor = System.Drawing.Color.Black
        Me.lstPlaceholders.FormattingEnabled = True
        Me.lstPlaceholders.Items.AddRange(New Object() {"[@Title]", "[@Forenames]", "[@Surname]", "[@UserDisplayName]", "[@ReportName]", "[@CompanyName]", "[@TaxYear]"})
        Me.lstPlaceholders.Location = New System.Drawing.Point(652, 91)
        Me.lstPlaceholders.Name = "lstPlaceholders"
        Me.lstPlaceholders.Size = New System.Drawing.Size(168, 301)
        Me.lstPlaceholders.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 18)
        Me.Label2.TabIndex = 3
        Me.Label2.Tag = "controltitle"
        Me.Label2.Text = "Message:"
        '
        'txtMessage
        '
        Me.txtMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMessage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMessage.ForeColor = System.Drawing.Color.Black
        Me.txtMessage.Location = New System.Drawing.Point(22, 91)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(605, 350)
        Me.txtMessage.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Tag = "controltitle"
        Me.Label1.Text = "Subject:"
        '
        'txtSubject
        '
        Me.txtSubject.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubject.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSubject.ForeColor = System.Drawing.Color.Black
        Me.txtSubject.Location = New System.Drawing.Point(22, 32)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(798, 20)
        Me.txtSubject.TabIndex = 21
        '
        'pnlStep3
        '
        Me.pnlStep3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStep3.Controls.Add(Me.pnlContainer)
        Me.pnlStep3.Controls.Add(Me.btnActionPayslips)
        Me.pnlStep3.Location = New System.Drawing.Point(14, 83)
        Me.pnlStep3.Name = "pnlStep3"
        Me.pnlStep3.Size = New System.Drawing.Size(838, 460)
        Me.pnlStep3.TabIndex = 23
        Me.pnlStep3.Visible = False
        '
        'pnlContainer
        '
        Me.pnlContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContainer.AutoScroll = True
        Me.pnlContainer.Controls.Add(Me.lblSelectionNoResult)
        Me.pnlContainer.Controls.Add(Me.dgvEmailEmployees)
        Me.pnlContainer.Location = New System.Drawing.Point(3, 4)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(832, 407)
        Me.pnlContainer.TabIndex = 35
        '
        'lblSelectionNoResult
        '
        Me.lblSelectionNoResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelectionNoResult.Location = New System.Drawing.Point(-136, 196)
        Me.lblSelectionNoResult.Name = "lblSelectionNoResult"
        Me.lblSelectionNoResult.Size = New System.Drawing.Size(1075, 37)
        Me.lblSelectionNoResult.TabIndex = 34
        Me.lblSelectionNoResult.Tag = "H1"
        Me.lblSelectionNoResult.Text = "Your selection has returned no results."
        Me.lblSelectionNoResult.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSelectionNoResult.Visible = False
        '
        'dgvEmailEmployees
        '
        Me.dgvEmailEmployees.AllowUserToAddRows = False
        Me.dgvEmailEmployees.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvEmailEmployees.BackgroundColor = System.Drawing.Color.White
        Me.dgvEmailEmployees.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEmailEmployees.Location = New System.Drawing.Point(4, 5)
        Me.dgvEmailEmployees.Name = "dgvEmailEmployees"
        Me.dgvEmailEmployees.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEmailEmployees.Size = New System.Drawing.Size(825, 399)
        Me.dgvEmailEmployees.TabIndex = 31
        '
        'btnActionPayslips
        '
        Me.btnActionPayslips.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnActionPayslips.BackColor = System.Drawing.Color.White
        Me.btnActionPayslips.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnActionPayslips.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnActionPayslips.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnActionPayslips.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnActionPayslips.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnActionPayslips.Location = New System.Drawing.Point(663, 417)
        Me.btnActionPayslips.Name = "btnActionPayslips"
        Me.btnActionPayslips.Size = New System.Drawing.Size(158, 38)
        Me.btnActionPayslips.TabIndex = 33
        Me.btnActionPayslips.Tag = "SubAction"
        Me.btnActionPayslips.Text = "Send Payslips"
        Me.btnActionPayslips.UseVisualStyleBackColor = False
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnBack)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnNext)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 550)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(864, 80)
        Me.pnlFooter.TabIndex = 83
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBack.FlatAppearance.BorderSize = 0
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnBack.ForeColor = System.Drawing.Color.White
        Me.btnBack.Location = New System.Drawing.Point(12, 19)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(158, 42)
        Me.btnBack.TabIndex = 14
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
        Me.pnlHR.Size = New System.Drawing.Size(896, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnNext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNext.FlatAppearance.BorderSize = 0
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.Location = New System.Drawing.Point(691, 19)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(158, 42)
        Me.btnNext.TabIndex = 11
        Me.btnNext.Tag = "MainAction"
        Me.btnNext.Text = "Next >>"
        Me.btnNext.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(527, 19)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "cancelaction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'frmEmailPayslips
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(864, 630)
        Me.Controls.Add(Me.pnlStep1)
        Me.Controls.Add(Me.pnlStep3)
        Me.Controls.Add(Me.pnlStep2)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.Panel3)
        Me.MinimumSize = New System.Drawing.Size(880, 669)
        Me.Name = "frmEmailPayslips"
        Me.Text = "Emailing Payslips"
        Me.pnlStep1.ResumeLayout(False)
        Me.pnlStep1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pnlStep2.ResumeLayout(False)
        Me.pnlStep2.PerformLayout()
        Me.pnlStep3.ResumeLayout(False)
        Me.pnlContainer.ResumeLayout(False)
        CType(Me.dgvEmailEmployees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents radEmailCompany As System.Windows.Forms.RadioButton
    Friend WithEvents radEmailEmployees As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents radSendUnsent As System.Windows.Forms.RadioButton
    Friend WithEvents radSendAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkPasswordProtect As System.Windows.Forms.CheckBox
    Friend WithEvents pnlStep1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents pnlStep2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstPlaceholders As System.Windows.Forms.ListBox
    Friend WithEvents pnlStep3 As System.Windows.Forms.Panel
    Friend WithEvents dgvEmailEmployees As System.Windows.Forms.DataGridView
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblPayFrequency As System.Windows.Forms.Label
    Friend WithEvents cboPayFrequency As System.Windows.Forms.ComboBox
    Friend WithEvents lblPeriodFrom As System.Windows.Forms.Label
    Friend WithEvents cboPeriodFrom As System.Windows.Forms.ComboBox
    Friend WithEvents lblPeriodTo As System.Windows.Forms.Label
    Friend WithEvents cboPeriodTo As System.Windows.Forms.ComboBox
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents btnNext As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents btnBack As System.Windows.Forms.Button
    Private WithEvents btnActionPayslips As System.Windows.Forms.Button
    Private WithEvents btnAddPlaceholder As System.Windows.Forms.Button
    Friend WithEvents lblSelectionNoResult As System.Windows.Forms.Label
    Friend WithEvents pnlContainer As System.Windows.Forms.Panel
End Class
