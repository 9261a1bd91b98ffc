Partial Class frmCompany
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart10()
		Me.lblGLCodeForCompany.Text = "GL Code For Company"
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(52, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(137, 17)
        Me.Label1.TabIndex = 269
        Me.Label1.Text = "Select GL Category"
        Me._tabCompany_TabPage8.Controls.Add(Me.fraUserLabel)
        Me._tabCompany_TabPage8.Location = New System.Drawing.Point(4, 40)
        Me._tabCompany_TabPage8.Name = "_tabCompany_TabPage8"
        Me._tabCompany_TabPage8.Size = New System.Drawing.Size(820, 368)
        Me._tabCompany_TabPage8.TabIndex = 8
        Me._tabCompany_TabPage8.Text = "User Labels"
        Me._tabCompany_TabPage8.UseVisualStyleBackColor = True
        Me.fraUserLabel.BackColor = System.Drawing.SystemColors.Control
        Me.fraUserLabel.Controls.Add(Me.cmdUserMoveNext)
        Me.fraUserLabel.Controls.Add(Me.fraUserDefinedLabels)
        Me.fraUserLabel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraUserLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraUserLabel.Location = New System.Drawing.Point(0, 0)
        Me.fraUserLabel.Name = "fraUserLabel"
        Me.fraUserLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraUserLabel.Size = New System.Drawing.Size(804, 343)
        Me.fraUserLabel.TabIndex = 1890
        Me.fraUserLabel.TabStop = False
        Me.fraUserLabel.Text = "User Labels"
        Me.fraUserDefinedLabels.BackColor = System.Drawing.SystemColors.Control
        Me.fraUserDefinedLabels.Controls.Add(Me.txtUserDefinedLabel5)
        Me.fraUserDefinedLabels.Controls.Add(Me.txtUserDefinedLabel4)
        Me.fraUserDefinedLabels.Controls.Add(Me.txtUserDefinedLabel3)
        Me.fraUserDefinedLabels.Controls.Add(Me.txtUserDefinedLabel2)
        Me.fraUserDefinedLabels.Controls.Add(Me.txtUserDefinedLabel1)
        Me.fraUserDefinedLabels.Controls.Add(Me.Label17)
        Me.fraUserDefinedLabels.Controls.Add(Me.Label18)
        Me.fraUserDefinedLabels.Controls.Add(Me.Label19)
        Me.fraUserDefinedLabels.Controls.Add(Me.Label20)
        Me.fraUserDefinedLabels.Controls.Add(Me.Label21)
        Me.fraUserDefinedLabels.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraUserDefinedLabels.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraUserDefinedLabels.Location = New System.Drawing.Point(12, 24)
        Me.fraUserDefinedLabels.Name = "fraUserDefinedLabels"
        Me.fraUserDefinedLabels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraUserDefinedLabels.Size = New System.Drawing.Size(345, 161)
        Me.fraUserDefinedLabels.TabIndex = 1900
        Me.fraUserDefinedLabels.TabStop = False
        Me.fraUserDefinedLabels.Text = "User Defined Labels"
        Me.txtUserDefinedLabel5.AcceptsReturn = True
        Me.txtUserDefinedLabel5.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserDefinedLabel5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUserDefinedLabel5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserDefinedLabel5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUserDefinedLabel5.Location = New System.Drawing.Point(124, 132)
        Me.txtUserDefinedLabel5.MaxLength = 30
        Me.txtUserDefinedLabel5.Name = "txtUserDefinedLabel5"
        Me.txtUserDefinedLabel5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserDefinedLabel5.Size = New System.Drawing.Size(203, 20)
        Me.txtUserDefinedLabel5.TabIndex = 1950
        Me.txtUserDefinedLabel4.AcceptsReturn = True
        Me.txtUserDefinedLabel4.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserDefinedLabel4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUserDefinedLabel4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserDefinedLabel4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUserDefinedLabel4.Location = New System.Drawing.Point(124, 104)
        Me.txtUserDefinedLabel4.MaxLength = 30
        Me.txtUserDefinedLabel4.Name = "txtUserDefinedLabel4"
        Me.txtUserDefinedLabel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserDefinedLabel4.Size = New System.Drawing.Size(203, 20)
        Me.txtUserDefinedLabel4.TabIndex = 1940
        Me.txtUserDefinedLabel3.AcceptsReturn = True
        Me.txtUserDefinedLabel3.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserDefinedLabel3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUserDefinedLabel3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserDefinedLabel3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUserDefinedLabel3.Location = New System.Drawing.Point(124, 76)
        Me.txtUserDefinedLabel3.MaxLength = 30
        Me.txtUserDefinedLabel3.Name = "txtUserDefinedLabel3"
        Me.txtUserDefinedLabel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserDefinedLabel3.Size = New System.Drawing.Size(203, 20)
        Me.txtUserDefinedLabel3.TabIndex = 1930
        Me.txtUserDefinedLabel2.AcceptsReturn = True
        Me.txtUserDefinedLabel2.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserDefinedLabel2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUserDefinedLabel2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserDefinedLabel2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUserDefinedLabel2.Location = New System.Drawing.Point(124, 48)
        Me.txtUserDefinedLabel2.MaxLength = 30
        Me.txtUserDefinedLabel2.Name = "txtUserDefinedLabel2"
        Me.txtUserDefinedLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserDefinedLabel2.Size = New System.Drawing.Size(203, 20)
        Me.txtUserDefinedLabel2.TabIndex = 1920
        Me.txtUserDefinedLabel1.AcceptsReturn = True
        Me.txtUserDefinedLabel1.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserDefinedLabel1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUserDefinedLabel1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserDefinedLabel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUserDefinedLabel1.Location = New System.Drawing.Point(124, 20)
        Me.txtUserDefinedLabel1.MaxLength = 30
        Me.txtUserDefinedLabel1.Name = "txtUserDefinedLabel1"
        Me.txtUserDefinedLabel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserDefinedLabel1.Size = New System.Drawing.Size(203, 20)
        Me.txtUserDefinedLabel1.TabIndex = 1910
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 136)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(113, 16)
        Me.Label17.TabIndex = 304
        Me.Label17.Text = "User Defined Label 5"
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 108)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(113, 16)
        Me.Label18.TabIndex = 303
        Me.Label18.Text = "User Defined Label 4"
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 80)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(113, 16)
        Me.Label19.TabIndex = 302
        Me.Label19.Text = "User Defined Label 3"
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(8, 52)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(113, 16)
        Me.Label20.TabIndex = 301
        Me.Label20.Text = "User Defined Label 2"
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(8, 24)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(113, 16)
        Me.Label21.TabIndex = 300
        Me.Label21.Text = "User Defined Label 1"
        Me.tabDeclarations.Controls.Add(Me.PanDeclarations)
        Me.tabDeclarations.Location = New System.Drawing.Point(4, 40)
        Me.tabDeclarations.Name = "tabDeclarations"
        Me.tabDeclarations.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDeclarations.Size = New System.Drawing.Size(820, 368)
        Me.tabDeclarations.TabIndex = 11
        Me.tabDeclarations.Text = "Declarations"
        Me.tabDeclarations.UseVisualStyleBackColor = True
        Me.PanDeclarations.BackColor = System.Drawing.SystemColors.Control
        Me.PanDeclarations.Controls.Add(Me.Label99)
        Me.PanDeclarations.Controls.Add(Me.cmdDeclarationsMoveNext)
        Me.PanDeclarations.Controls.Add(Me.GroupBox6)
        Me.PanDeclarations.Controls.Add(Me.Frame12)
        Me.PanDeclarations.Controls.Add(Me.GroupBox5)
        Me.PanDeclarations.Controls.Add(Me.Frame7)
        Me.PanDeclarations.Controls.Add(Me.GroupBox4)
        Me.PanDeclarations.Controls.Add(Me.GroupBox3)
        Me.PanDeclarations.Cursor = System.Windows.Forms.Cursors.Default
        Me.PanDeclarations.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanDeclarations.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PanDeclarations.Location = New System.Drawing.Point(0, 0)
        Me.PanDeclarations.Name = "PanDeclarations"
        Me.PanDeclarations.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PanDeclarations.Size = New System.Drawing.Size(814, 351)
        Me.PanDeclarations.TabIndex = 1092
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(16, 12)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(733, 14)
        Me.Label99.TabIndex = 1904
        Me.Label99.Text = "Both your company declarations and final submission indicator will automatically b" & _
            "e included in your final FPS or EPS for the tax year."
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.optServicePaymentsNo)
        Me.GroupBox6.Controls.Add(Me.optServiceYes)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox6.Location = New System.Drawing.Point(339, 249)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox6.Size = New System.Drawing.Size(271, 82)
        Me.GroupBox6.TabIndex = 1302
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Service Company"
        Me.optServicePaymentsNo.BackColor = System.Drawing.SystemColors.Control
        Me.optServicePaymentsNo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optServicePaymentsNo.Checked = True
        Me.optServicePaymentsNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.optServicePaymentsNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optServicePaymentsNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optServicePaymentsNo.Location = New System.Drawing.Point(152, 58)
        Me.optServicePaymentsNo.Name = "optServicePaymentsNo"
        Me.optServicePaymentsNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optServicePaymentsNo.Size = New System.Drawing.Size(41, 20)
        Me.optServicePaymentsNo.TabIndex = 2540
        Me.optServicePaymentsNo.TabStop = True
        Me.optServicePaymentsNo.Text = "No"
        Me.optServicePaymentsNo.UseVisualStyleBackColor = False
        Me.optServiceYes.BackColor = System.Drawing.SystemColors.Control
        Me.optServiceYes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optServiceYes.Cursor = System.Windows.Forms.Cursors.Default
        Me.optServiceYes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optServiceYes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optServiceYes.Location = New System.Drawing.Point(22, 59)
        Me.optServiceYes.Name = "optServiceYes"
        Me.optServiceYes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optServiceYes.Size = New System.Drawing.Size(53, 19)
        Me.optServiceYes.TabIndex = 2530
        Me.optServiceYes.Text = "Yes"
        Me.optServiceYes.UseVisualStyleBackColor = False
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(8, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(257, 50)
        Me.Label25.TabIndex = 82
        Me.Label25.Text = "Is this a service Company that has operated the Intermediaries legislation (chapt" & _
            "er 8 of part 2 of ITEPA, sometimes known as IR35)?"
        Me.Frame12.BackColor = System.Drawing.SystemColors.Control
        Me.Frame12.Controls.Add(Me.optEmpPaidtoThirdPartyNo)
        Me.Frame12.Controls.Add(Me.optEmpPaidtoThirdPartyYes)
        Me.Frame12.Controls.Add(Me._Label8_0)
        Me.Frame12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame12.Location = New System.Drawing.Point(339, 138)
        Me.Frame12.Name = "Frame12"
        Me.Frame12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame12.Size = New System.Drawing.Size(271, 105)
        Me.Frame12.TabIndex = 1300
        Me.Frame12.TabStop = False
        Me.Frame12.Text = "Pay to someone else"
        Me.optEmpPaidtoThirdPartyNo.BackColor = System.Drawing.SystemColors.Control
        Me.optEmpPaidtoThirdPartyNo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optEmpPaidtoThirdPartyNo.Checked = True
        Me.optEmpPaidtoThirdPartyNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEmpPaidtoThirdPartyNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEmpPaidtoThirdPartyNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEmpPaidtoThirdPartyNo.Location = New System.Drawing.Point(131, 74)
        Me.optEmpPaidtoThirdPartyNo.Name = "optEmpPaidtoThirdPartyNo"
        Me.optEmpPaidtoThirdPartyNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optEmpPaidtoThirdPartyNo.Size = New System.Drawing.Size(62, 18)
        Me.optEmpPaidtoThirdPartyNo.TabIndex = 2520
        Me.optEmpPaidtoThirdPartyNo.TabStop = True
        Me.optEmpPaidtoThirdPartyNo.Text = "No"
        Me.optEmpPaidtoThirdPartyNo.UseVisualStyleBackColor = False
        Me.optEmpPaidtoThirdPartyYes.BackColor = System.Drawing.SystemColors.Control
        Me.optEmpPaidtoThirdPartyYes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optEmpPaidtoThirdPartyYes.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEmpPaidtoThirdPartyYes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEmpPaidtoThirdPartyYes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEmpPaidtoThirdPartyYes.Location = New System.Drawing.Point(16, 74)
        Me.optEmpPaidtoThirdPartyYes.Name = "optEmpPaidtoThirdPartyYes"
        Me.optEmpPaidtoThirdPartyYes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optEmpPaidtoThirdPartyYes.Size = New System.Drawing.Size(53, 18)
        Me.optEmpPaidtoThirdPartyYes.TabIndex = 2510
        Me.optEmpPaidtoThirdPartyYes.Text = "Yes"
        Me.optEmpPaidtoThirdPartyYes.UseVisualStyleBackColor = False
        Me._Label8_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label8_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label8_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label8_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label8_0.Location = New System.Drawing.Point(8, 16)
        Me._Label8_0.Name = "_Label8_0"
        Me._Label8_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label8_0.Size = New System.Drawing.Size(199, 55)
        Me._Label8_0.TabIndex = 82
        Me._Label8_0.Text = "Have you paid any of an employee's pay to someone other than the employee, for ex" & _
            "ample, to a school?"
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.optEmpOutOfUKNo)
        Me.GroupBox5.Controls.Add(Me.optEmpOutOfUKYes)
        Me.GroupBox5.Controls.Add(Me._Label6_0)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox5.Location = New System.Drawing.Point(339, 35)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox5.Size = New System.Drawing.Size(271, 97)
        Me.GroupBox5.TabIndex = 1299
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Employed outside UK"
        Me.optEmpOutOfUKNo.BackColor = System.Drawing.SystemColors.Control
        Me.optEmpOutOfUKNo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optEmpOutOfUKNo.Checked = True
        Me.optEmpOutOfUKNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEmpOutOfUKNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEmpOutOfUKNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEmpOutOfUKNo.Location = New System.Drawing.Point(141, 64)
        Me.optEmpOutOfUKNo.Name = "optEmpOutOfUKNo"
        Me.optEmpOutOfUKNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optEmpOutOfUKNo.Size = New System.Drawing.Size(52, 16)
        Me.optEmpOutOfUKNo.TabIndex = 2500
        Me.optEmpOutOfUKNo.TabStop = True
        Me.optEmpOutOfUKNo.Text = "No"
        Me.optEmpOutOfUKNo.UseVisualStyleBackColor = False
        Me.optEmpOutOfUKYes.BackColor = System.Drawing.SystemColors.Control
        Me.optEmpOutOfUKYes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optEmpOutOfUKYes.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEmpOutOfUKYes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEmpOutOfUKYes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEmpOutOfUKYes.Location = New System.Drawing.Point(8, 64)
        Me.optEmpOutOfUKYes.Name = "optEmpOutOfUKYes"
        Me.optEmpOutOfUKYes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optEmpOutOfUKYes.Size = New System.Drawing.Size(61, 16)
        Me.optEmpOutOfUKYes.TabIndex = 2490
        Me.optEmpOutOfUKYes.Text = "Yes"
        Me.optEmpOutOfUKYes.UseVisualStyleBackColor = False
        Me._Label6_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label6_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label6_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label6_0.Location = New System.Drawing.Point(13, 16)
        Me._Label6_0.Name = "_Label6_0"
        Me._Label6_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label6_0.Size = New System.Drawing.Size(201, 58)
        Me._Label6_0.TabIndex = 83
        Me._Label6_0.Text = "Did anyone employed by a person or company outside the UK work for you in the UK f" & _
            "or 30 or more days in a row?"
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.optExpensesorBenefitsNo)
        Me.Frame7.Controls.Add(Me.optExpensesorBenefitsYes)
        Me.Frame7.Controls.Add(Me._Label5_0)
        Me.Frame7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(18, 138)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(310, 105)
        Me.Frame7.TabIndex = 1298
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Benefits from Others"
        Me.optExpensesorBenefitsNo.BackColor = System.Drawing.SystemColors.Control
        Me.optExpensesorBenefitsNo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optExpensesorBenefitsNo.Checked = True
        Me.optExpensesorBenefitsNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.optExpensesorBenefitsNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optExpensesorBenefitsNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optExpensesorBenefitsNo.Location = New System.Drawing.Point(216, 72)
        Me.optExpensesorBenefitsNo.Name = "optExpensesorBenefitsNo"
        Me.optExpensesorBenefitsNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optExpensesorBenefitsNo.Size = New System.Drawing.Size(41, 24)
        Me.optExpensesorBenefitsNo.TabIndex = 2450
        Me.optExpensesorBenefitsNo.TabStop = True
        Me.optExpensesorBenefitsNo.Text = "No"
        Me.optExpensesorBenefitsNo.UseVisualStyleBackColor = False
        Me.optExpensesorBenefitsYes.BackColor = System.Drawing.SystemColors.Control
        Me.optExpensesorBenefitsYes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optExpensesorBenefitsYes.Cursor = System.Windows.Forms.Cursors.Default
        Me.optExpensesorBenefitsYes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optExpensesorBenefitsYes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optExpensesorBenefitsYes.Location = New System.Drawing.Point(47, 71)
        Me.optExpensesorBenefitsYes.Name = "optExpensesorBenefitsYes"
        Me.optExpensesorBenefitsYes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optExpensesorBenefitsYes.Size = New System.Drawing.Size(58, 24)
        Me.optExpensesorBenefitsYes.TabIndex = 2430
        Me.optExpensesorBenefitsYes.Text = "Yes"
        Me.optExpensesorBenefitsYes.UseVisualStyleBackColor = False
        Me._Label5_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label5_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label5_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label5_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label5_0.Location = New System.Drawing.Point(8, 16)
        Me._Label5_0.Name = "_Label5_0"
        Me._Label5_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label5_0.Size = New System.Drawing.Size(281, 57)
        Me._Label5_0.TabIndex = 85
        Me._Label5_0.Text = "So far as you know, did anyone else pay expenses, or in any way provide vouchers o" & _
            "r benefits to any of your employees whilst they were employed by you during the " & _
            "period?"
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.optFreeOfTaxPaymentsNo)
        Me.GroupBox4.Controls.Add(Me.optFreeOfTaxPaymentsYes)
        Me.GroupBox4.Controls.Add(Me._Label4_0)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox4.Location = New System.Drawing.Point(18, 35)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox4.Size = New System.Drawing.Size(310, 97)
        Me.GroupBox4.TabIndex = 1297
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Free of Tax Payments"
        Me.optFreeOfTaxPaymentsNo.BackColor = System.Drawing.SystemColors.Control
        Me.optFreeOfTaxPaymentsNo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optFreeOfTaxPaymentsNo.Checked = True
        Me.optFreeOfTaxPaymentsNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.optFreeOfTaxPaymentsNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFreeOfTaxPaymentsNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optFreeOfTaxPaymentsNo.Location = New System.Drawing.Point(216, 73)
        Me.optFreeOfTaxPaymentsNo.Name = "optFreeOfTaxPaymentsNo"
        Me.optFreeOfTaxPaymentsNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optFreeOfTaxPaymentsNo.Size = New System.Drawing.Size(41, 18)
        Me.optFreeOfTaxPaymentsNo.TabIndex = 2420
        Me.optFreeOfTaxPaymentsNo.TabStop = True
        Me.optFreeOfTaxPaymentsNo.Text = "No"
        Me.optFreeOfTaxPaymentsNo.UseVisualStyleBackColor = False
        Me.optFreeOfTaxPaymentsYes.BackColor = System.Drawing.SystemColors.Control
        Me.optFreeOfTaxPaymentsYes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optFreeOfTaxPaymentsYes.Cursor = System.Windows.Forms.Cursors.Default
        Me.optFreeOfTaxPaymentsYes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFreeOfTaxPaymentsYes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optFreeOfTaxPaymentsYes.Location = New System.Drawing.Point(52, 73)
        Me.optFreeOfTaxPaymentsYes.Name = "optFreeOfTaxPaymentsYes"
        Me.optFreeOfTaxPaymentsYes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optFreeOfTaxPaymentsYes.Size = New System.Drawing.Size(53, 18)
        Me.optFreeOfTaxPaymentsYes.TabIndex = 2410
        Me.optFreeOfTaxPaymentsYes.Text = "Yes"
        Me.optFreeOfTaxPaymentsYes.UseVisualStyleBackColor = False
        Me._Label4_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label4_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label4_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label4_0.Location = New System.Drawing.Point(8, 16)
        Me._Label4_0.Name = "_Label4_0"
        Me._Label4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_0.Size = New System.Drawing.Size(281, 58)
        Me._Label4_0.TabIndex = 87
        Me._Label4_0.Text = "Did you make any 'Free of Tax' payments to an employee? In other words did you bea" & _
            "r any of the tax yourself rather than deduct it from the employee."
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.optP11DDue)
        Me.GroupBox3.Controls.Add(Me.optP11DNotDue)
        Me.GroupBox3.Controls.Add(Me.Label57)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox3.Location = New System.Drawing.Point(18, 249)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox3.Size = New System.Drawing.Size(310, 81)
        Me.GroupBox3.TabIndex = 1296
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "P11 Forms Due"
        Me.optP11DDue.BackColor = System.Drawing.SystemColors.Control
        Me.optP11DDue.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optP11DDue.Cursor = System.Windows.Forms.Cursors.Default
        Me.optP11DDue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optP11DDue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optP11DDue.Location = New System.Drawing.Point(30, 60)
        Me.optP11DDue.Name = "optP11DDue"
        Me.optP11DDue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optP11DDue.Size = New System.Drawing.Size(75, 17)
        Me.optP11DDue.TabIndex = 2460
        Me.optP11DDue.Text = "Are Due"
        Me.optP11DDue.UseVisualStyleBackColor = False
        Me.optP11DNotDue.BackColor = System.Drawing.SystemColors.Control
        Me.optP11DNotDue.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optP11DNotDue.Checked = True
        Me.optP11DNotDue.Cursor = System.Windows.Forms.Cursors.Default
        Me.optP11DNotDue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optP11DNotDue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optP11DNotDue.Location = New System.Drawing.Point(151, 59)
        Me.optP11DNotDue.Name = "optP11DNotDue"
        Me.optP11DNotDue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optP11DNotDue.Size = New System.Drawing.Size(106, 17)
        Me.optP11DNotDue.TabIndex = 2470
        Me.optP11DNotDue.TabStop = True
        Me.optP11DNotDue.Text = "Are not due"
        Me.optP11DNotDue.UseVisualStyleBackColor = False
        Me.Label57.BackColor = System.Drawing.SystemColors.Control
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label57.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(8, 24)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(289, 33)
        Me.Label57.TabIndex = 92
        Me.Label57.Text = "Completed P11D and P11D(b), Returns of expenses payments, benefits and Class 1A co" & _
            "ntributions "
        Me.TabPage3.Controls.Add(Me.panEmployee)
        Me.TabPage3.Location = New System.Drawing.Point(4, 40)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(820, 368)
        Me.TabPage3.TabIndex = 12
        Me.TabPage3.Text = "Employee"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.panEmployee.BackColor = System.Drawing.SystemColors.Control
        Me.panEmployee.Controls.Add(Me.GroupBox17)
        Me.panEmployee.Controls.Add(Me.cmdEmployeeMoveNext)
        Me.panEmployee.Controls.Add(Me.GroupBox11)
        Me.panEmployee.Controls.Add(Me.GroupBox9)
        Me.panEmployee.Controls.Add(Me.GroupBox8)
        Me.panEmployee.Controls.Add(Me.fraDefaultPayFrequency)
        Me.panEmployee.Controls.Add(Me.GroupBox7)
        Me.panEmployee.Cursor = System.Windows.Forms.Cursors.Default
        Me.panEmployee.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panEmployee.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panEmployee.Location = New System.Drawing.Point(0, 0)
        Me.panEmployee.Name = "panEmployee"
        Me.panEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.panEmployee.Size = New System.Drawing.Size(769, 365)
        Me.panEmployee.TabIndex = 1093
        Me.GroupBox17.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox17.Controls.Add(Me.radEffectiveDateStartOfPayPeriod)
        Me.GroupBox17.Controls.Add(Me.radEffectiveDateDayBefore)
        Me.GroupBox17.Controls.Add(Me.radEffectiveDateStartDate)
        Me.GroupBox17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox17.Location = New System.Drawing.Point(8, 259)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox17.Size = New System.Drawing.Size(293, 98)
        Me.GroupBox17.TabIndex = 4028
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Effective Date For New Employees"
        Me.radEffectiveDateStartOfPayPeriod.BackColor = System.Drawing.SystemColors.Control
        Me.radEffectiveDateStartOfPayPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.radEffectiveDateStartOfPayPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radEffectiveDateStartOfPayPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radEffectiveDateStartOfPayPeriod.Location = New System.Drawing.Point(6, 20)
        Me.radEffectiveDateStartOfPayPeriod.Name = "radEffectiveDateStartOfPayPeriod"
        Me.radEffectiveDateStartOfPayPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radEffectiveDateStartOfPayPeriod.Size = New System.Drawing.Size(153, 21)
        Me.radEffectiveDateStartOfPayPeriod.TabIndex = 107
        Me.radEffectiveDateStartOfPayPeriod.TabStop = True
        Me.radEffectiveDateStartOfPayPeriod.Text = "Use start of pay period"
        Me.radEffectiveDateStartOfPayPeriod.UseVisualStyleBackColor = False
        Me.radEffectiveDateDayBefore.BackColor = System.Drawing.SystemColors.Control
        Me.radEffectiveDateDayBefore.Cursor = System.Windows.Forms.Cursors.Default
        Me.radEffectiveDateDayBefore.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radEffectiveDateDayBefore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radEffectiveDateDayBefore.Location = New System.Drawing.Point(6, 65)
        Me.radEffectiveDateDayBefore.Name = "radEffectiveDateDayBefore"
        Me.radEffectiveDateDayBefore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radEffectiveDateDayBefore.Size = New System.Drawing.Size(236, 24)
        Me.radEffectiveDateDayBefore.TabIndex = 106
        Me.radEffectiveDateDayBefore.TabStop = True
        Me.radEffectiveDateDayBefore.Text = "Use day before first pay period in tax year"
        Me.radEffectiveDateDayBefore.UseVisualStyleBackColor = False
        Me.radEffectiveDateStartDate.BackColor = System.Drawing.SystemColors.Control
        Me.radEffectiveDateStartDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.radEffectiveDateStartDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radEffectiveDateStartDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radEffectiveDateStartDate.Location = New System.Drawing.Point(6, 44)
        Me.radEffectiveDateStartDate.Name = "radEffectiveDateStartDate"
        Me.radEffectiveDateStartDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radEffectiveDateStartDate.Size = New System.Drawing.Size(153, 18)
        Me.radEffectiveDateStartDate.TabIndex = 103
        Me.radEffectiveDateStartDate.TabStop = True
        Me.radEffectiveDateStartDate.Text = "Use employee start date "
        Me.radEffectiveDateStartDate.UseVisualStyleBackColor = False
        Me.GroupBox11.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox11.Controls.Add(Me.cboNICodeLetter)
        Me.GroupBox11.Controls.Add(Me.Label27)
        Me.GroupBox11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox11.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.GroupBox11.Location = New System.Drawing.Point(310, 145)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox11.Size = New System.Drawing.Size(441, 45)
        Me.GroupBox11.TabIndex = 4026
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "NI"
        Me.cboNICodeLetter.BackColor = System.Drawing.SystemColors.Window
        Me.cboNICodeLetter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNICodeLetter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNICodeLetter.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNICodeLetter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboNICodeLetter.Location = New System.Drawing.Point(171, 15)
        Me.cboNICodeLetter.Name = "cboNICodeLetter"
        Me.cboNICodeLetter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNICodeLetter.Size = New System.Drawing.Size(210, 22)
        Me.cboNICodeLetter.TabIndex = 2670
        Me.cboNICodeLetter.Tag = "FKLUNICode|2"
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(20, 19)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(105, 17)
        Me.Label27.TabIndex = 4026
        Me.Label27.Text = "NI Code Letter"
        Me.GroupBox9.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox9.Controls.Add(Me._lblFormLabel_72)
        Me.GroupBox9.Controls.Add(Me.cboFundName)
        Me.GroupBox9.Controls.Add(Me.cboSchemeType)
        Me.GroupBox9.Controls.Add(Me._lblFormLabel_64)
        Me.GroupBox9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox9.Location = New System.Drawing.Point(310, 191)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox9.Size = New System.Drawing.Size(441, 94)
        Me.GroupBox9.TabIndex = 4023
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Pension"
        Me._lblFormLabel_72.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_72.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_72.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_72.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_72.Location = New System.Drawing.Point(8, 32)
        Me._lblFormLabel_72.Name = "_lblFormLabel_72"
        Me._lblFormLabel_72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_72.Size = New System.Drawing.Size(80, 19)
        Me._lblFormLabel_72.TabIndex = 4024
        Me._lblFormLabel_72.Text = "Fund Name"
        Me.cboFundName.BackColor = System.Drawing.SystemColors.Window
        Me.cboFundName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFundName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFundName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFundName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFundName.Location = New System.Drawing.Point(94, 28)
        Me.cboFundName.Name = "cboFundName"
        Me.cboFundName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFundName.Size = New System.Drawing.Size(341, 22)
        Me.cboFundName.TabIndex = 2673
        Me.cboSchemeType.BackColor = System.Drawing.SystemColors.Window
        Me.cboSchemeType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSchemeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSchemeType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSchemeType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSchemeType.Location = New System.Drawing.Point(94, 56)
        Me.cboSchemeType.MaxLength = 25
        Me.cboSchemeType.Name = "cboSchemeType"
        Me.cboSchemeType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSchemeType.Size = New System.Drawing.Size(341, 22)
        Me.cboSchemeType.TabIndex = 2680
        Me.cboSchemeType.Tag = "FKLUPensionSchemeType|8"
        Me._lblFormLabel_64.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_64.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_64.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_64.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_64.Location = New System.Drawing.Point(6, 59)
        Me._lblFormLabel_64.Name = "_lblFormLabel_64"
        Me._lblFormLabel_64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_64.Size = New System.Drawing.Size(82, 17)
        Me._lblFormLabel_64.TabIndex = 4022
        Me._lblFormLabel_64.Text = "Scheme Type"
        Me.GroupBox8.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox8.Controls.Add(Me.rad24to29)
        Me.GroupBox8.Controls.Add(Me.chkIrregularPayments)
        Me.GroupBox8.Controls.Add(Me.radOther)
        Me.GroupBox8.Controls.Add(Me.rad30More)
        Me.GroupBox8.Controls.Add(Me.Rad16)
        Me.GroupBox8.Controls.Add(Me.rad16to23)
        Me.GroupBox8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox8.Location = New System.Drawing.Point(310, 8)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox8.Size = New System.Drawing.Size(178, 136)
        Me.GroupBox8.TabIndex = 1553
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Normal Hours Worked"
        Me.rad24to29.BackColor = System.Drawing.SystemColors.Control
        Me.rad24to29.Cursor = System.Windows.Forms.Cursors.Default
        Me.rad24to29.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad24to29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rad24to29.Location = New System.Drawing.Point(20, 59)
        Me.rad24to29.Name = "rad24to29"
        Me.rad24to29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rad24to29.Size = New System.Drawing.Size(139, 18)
        Me.rad24to29.TabIndex = 2641
        Me.rad24to29.TabStop = True
        Me.rad24to29.Text = "C: 24 to 29.99 hours"
        Me.rad24to29.UseVisualStyleBackColor = False
        Me.chkIrregularPayments.BackColor = System.Drawing.SystemColors.Control
        Me.chkIrregularPayments.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIrregularPayments.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIrregularPayments.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIrregularPayments.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIrregularPayments.Location = New System.Drawing.Point(21, 114)
        Me.chkIrregularPayments.Name = "chkIrregularPayments"
        Me.chkIrregularPayments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIrregularPayments.Size = New System.Drawing.Size(136, 17)
        Me.chkIrregularPayments.TabIndex = 2640
        Me.chkIrregularPayments.Text = "Irregular payment"
        Me.chkIrregularPayments.UseVisualStyleBackColor = False
        Me.radOther.BackColor = System.Drawing.SystemColors.Control
        Me.radOther.Cursor = System.Windows.Forms.Cursors.Default
        Me.radOther.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radOther.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radOther.Location = New System.Drawing.Point(21, 95)
        Me.radOther.Name = "radOther"
        Me.radOther.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radOther.Size = New System.Drawing.Size(139, 18)
        Me.radOther.TabIndex = 2630
        Me.radOther.Text = "E: Other"
        Me.radOther.UseVisualStyleBackColor = False
        Me.rad30More.BackColor = System.Drawing.SystemColors.Control
        Me.rad30More.Checked = True
        Me.rad30More.Cursor = System.Windows.Forms.Cursors.Default
        Me.rad30More.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad30More.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rad30More.Location = New System.Drawing.Point(20, 77)
        Me.rad30More.Name = "rad30More"
        Me.rad30More.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rad30More.Size = New System.Drawing.Size(139, 18)
        Me.rad30More.TabIndex = 2620
        Me.rad30More.TabStop = True
        Me.rad30More.Text = "D: 30 hours or more"
        Me.rad30More.UseVisualStyleBackColor = False
        Me.Rad16.BackColor = System.Drawing.SystemColors.Control
        Me.Rad16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Rad16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rad16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Rad16.Location = New System.Drawing.Point(20, 23)
        Me.Rad16.Name = "Rad16"
        Me.Rad16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Rad16.Size = New System.Drawing.Size(139, 18)
        Me.Rad16.TabIndex = 2600
        Me.Rad16.TabStop = True
        Me.Rad16.Text = "A: Up to 15.99 hours"
        Me.Rad16.UseVisualStyleBackColor = False
	End Sub
#End Region 
End Class
