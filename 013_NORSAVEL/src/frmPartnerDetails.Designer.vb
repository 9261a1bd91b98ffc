<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPartnerDetails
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
        Me.fraPartner = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNINumber = New System.Windows.Forms.TextBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.mecDeathDate = New System.Windows.Forms.MaskedTextBox()
        Me.chkDeceased = New System.Windows.Forms.CheckBox()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCoAdd1 = New System.Windows.Forms.TextBox()
        Me.txtCoAdd2 = New System.Windows.Forms.TextBox()
        Me.txtCoAdd3 = New System.Windows.Forms.TextBox()
        Me.txtCoAdd4 = New System.Windows.Forms.TextBox()
        Me.txtCoPostCode = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSurname = New System.Windows.Forms.TextBox()
        Me.txtForenames = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAdd1 = New System.Windows.Forms.TextBox()
        Me.txtAdd2 = New System.Windows.Forms.TextBox()
        Me.txtAdd3 = New System.Windows.Forms.TextBox()
        Me.txtAdd4 = New System.Windows.Forms.TextBox()
        Me.txtPostCode = New System.Windows.Forms.TextBox()
        Me._lblFormLabel_8 = New System.Windows.Forms.Label()
        Me._lblFormLabel_9 = New System.Windows.Forms.Label()
        Me.fraPartner.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraPartner
        '
        Me.fraPartner.Controls.Add(Me.Label10)
        Me.fraPartner.Controls.Add(Me.txtNINumber)
        Me.fraPartner.Controls.Add(Me.cmdOk)
        Me.fraPartner.Controls.Add(Me.Label9)
        Me.fraPartner.Controls.Add(Me.mecDeathDate)
        Me.fraPartner.Controls.Add(Me.chkDeceased)
        Me.fraPartner.Controls.Add(Me.txtCompanyName)
        Me.fraPartner.Controls.Add(Me.Label6)
        Me.fraPartner.Controls.Add(Me.txtCoAdd1)
        Me.fraPartner.Controls.Add(Me.txtCoAdd2)
        Me.fraPartner.Controls.Add(Me.txtCoAdd3)
        Me.fraPartner.Controls.Add(Me.txtCoAdd4)
        Me.fraPartner.Controls.Add(Me.txtCoPostCode)
        Me.fraPartner.Controls.Add(Me.Label4)
        Me.fraPartner.Controls.Add(Me.Label5)
        Me.fraPartner.Controls.Add(Me.txtSurname)
        Me.fraPartner.Controls.Add(Me.txtForenames)
        Me.fraPartner.Controls.Add(Me.Label2)
        Me.fraPartner.Controls.Add(Me.Label3)
        Me.fraPartner.Controls.Add(Me.txtAdd1)
        Me.fraPartner.Controls.Add(Me.txtAdd2)
        Me.fraPartner.Controls.Add(Me.txtAdd3)
        Me.fraPartner.Controls.Add(Me.txtAdd4)
        Me.fraPartner.Controls.Add(Me.txtPostCode)
        Me.fraPartner.Controls.Add(Me._lblFormLabel_8)
        Me.fraPartner.Controls.Add(Me._lblFormLabel_9)
        Me.fraPartner.Location = New System.Drawing.Point(4, 1)
        Me.fraPartner.Name = "fraPartner"
        Me.fraPartner.Size = New System.Drawing.Size(512, 388)
        Me.fraPartner.TabIndex = 37
        Me.fraPartner.TabStop = False
        Me.fraPartner.Text = "Partner Information"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 259)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 13)
        Me.Label10.TabIndex = 682
        Me.Label10.Text = "NI Number"
        '
        'txtNINumber
        '
        Me.txtNINumber.AcceptsReturn = True
        Me.txtNINumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtNINumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNINumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNINumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNINumber.Location = New System.Drawing.Point(104, 253)
        Me.txtNINumber.MaxLength = 10
        Me.txtNINumber.Name = "txtNINumber"
        Me.txtNINumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNINumber.Size = New System.Drawing.Size(112, 20)
        Me.txtNINumber.TabIndex = 575
        Me.txtNINumber.Tag = ""
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(429, 339)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(71, 37)
        Me.cmdOk.TabIndex = 680
        Me.cmdOk.Text = "&Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(141, 296)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 467
        Me.Label9.Text = "Death date"
        '
        'mecDeathDate
        '
        Me.mecDeathDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecDeathDate.Location = New System.Drawing.Point(142, 313)
        Me.mecDeathDate.Mask = "##/##/####"
        Me.mecDeathDate.Name = "mecDeathDate"
        Me.mecDeathDate.Size = New System.Drawing.Size(73, 20)
        Me.mecDeathDate.TabIndex = 610
        '
        'chkDeceased
        '
        Me.chkDeceased.AutoSize = True
        Me.chkDeceased.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkDeceased.Location = New System.Drawing.Point(28, 313)
        Me.chkDeceased.Name = "chkDeceased"
        Me.chkDeceased.Size = New System.Drawing.Size(75, 17)
        Me.chkDeceased.TabIndex = 600
        Me.chkDeceased.Text = "Deceased"
        Me.chkDeceased.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkDeceased.UseVisualStyleBackColor = True
        '
        'txtCompanyName
        '
        Me.txtCompanyName.AcceptsReturn = True
        Me.txtCompanyName.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompanyName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompanyName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompanyName.Location = New System.Drawing.Point(289, 34)
        Me.txtCompanyName.MaxLength = 35
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompanyName.Size = New System.Drawing.Size(193, 20)
        Me.txtCompanyName.TabIndex = 620
        Me.txtCompanyName.Tag = "Surname|0"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(290, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(162, 16)
        Me.Label6.TabIndex = 460
        Me.Label6.Text = "Employer's Company Name"
        '
        'txtCoAdd1
        '
        Me.txtCoAdd1.AcceptsReturn = True
        Me.txtCoAdd1.BackColor = System.Drawing.SystemColors.Window
        Me.txtCoAdd1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCoAdd1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoAdd1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCoAdd1.Location = New System.Drawing.Point(290, 121)
        Me.txtCoAdd1.MaxLength = 35
        Me.txtCoAdd1.Name = "txtCoAdd1"
        Me.txtCoAdd1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCoAdd1.Size = New System.Drawing.Size(193, 20)
        Me.txtCoAdd1.TabIndex = 630
        Me.txtCoAdd1.Tag = "EmployeeAddress|1"
        '
        'txtCoAdd2
        '
        Me.txtCoAdd2.AcceptsReturn = True
        Me.txtCoAdd2.BackColor = System.Drawing.SystemColors.Window
        Me.txtCoAdd2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCoAdd2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoAdd2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCoAdd2.Location = New System.Drawing.Point(290, 143)
        Me.txtCoAdd2.MaxLength = 35
        Me.txtCoAdd2.Name = "txtCoAdd2"
        Me.txtCoAdd2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCoAdd2.Size = New System.Drawing.Size(193, 20)
        Me.txtCoAdd2.TabIndex = 640
        '
        'txtCoAdd3
        '
        Me.txtCoAdd3.AcceptsReturn = True
        Me.txtCoAdd3.BackColor = System.Drawing.SystemColors.Window
        Me.txtCoAdd3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCoAdd3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoAdd3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCoAdd3.Location = New System.Drawing.Point(290, 165)
        Me.txtCoAdd3.MaxLength = 35
        Me.txtCoAdd3.Name = "txtCoAdd3"
        Me.txtCoAdd3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCoAdd3.Size = New System.Drawing.Size(193, 20)
        Me.txtCoAdd3.TabIndex = 650
        '
        'txtCoAdd4
        '
        Me.txtCoAdd4.AcceptsReturn = True
        Me.txtCoAdd4.BackColor = System.Drawing.SystemColors.Window
        Me.txtCoAdd4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCoAdd4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoAdd4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCoAdd4.Location = New System.Drawing.Point(290, 187)
        Me.txtCoAdd4.MaxLength = 35
        Me.txtCoAdd4.Name = "txtCoAdd4"
        Me.txtCoAdd4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCoAdd4.Size = New System.Drawing.Size(193, 20)
        Me.txtCoAdd4.TabIndex = 660
        '
        'txtCoPostCode
        '
        Me.txtCoPostCode.AcceptsReturn = True
        Me.txtCoPostCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtCoPostCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCoPostCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoPostCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCoPostCode.Location = New System.Drawing.Point(410, 209)
        Me.txtCoPostCode.MaxLength = 8
        Me.txtCoPostCode.Name = "txtCoPostCode"
        Me.txtCoPostCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCoPostCode.Size = New System.Drawing.Size(73, 20)
        Me.txtCoPostCode.TabIndex = 670
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(290, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(186, 17)
        Me.Label4.TabIndex = 453
        Me.Label4.Text = "Employer's Company Address"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(338, 212)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(64, 17)
        Me.Label5.TabIndex = 452
        Me.Label5.Text = "PostCode"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSurname
        '
        Me.txtSurname.AcceptsReturn = True
        Me.txtSurname.BackColor = System.Drawing.SystemColors.Window
        Me.txtSurname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSurname.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSurname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSurname.Location = New System.Drawing.Point(22, 33)
        Me.txtSurname.MaxLength = 35
        Me.txtSurname.Name = "txtSurname"
        Me.txtSurname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSurname.Size = New System.Drawing.Size(193, 20)
        Me.txtSurname.TabIndex = 510
        Me.txtSurname.Tag = "Surname|0"
        '
        'txtForenames
        '
        Me.txtForenames.AcceptsReturn = True
        Me.txtForenames.BackColor = System.Drawing.SystemColors.Window
        Me.txtForenames.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtForenames.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtForenames.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtForenames.Location = New System.Drawing.Point(22, 73)
        Me.txtForenames.MaxLength = 50
        Me.txtForenames.Name = "txtForenames"
        Me.txtForenames.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtForenames.Size = New System.Drawing.Size(193, 20)
        Me.txtForenames.TabIndex = 520
        Me.txtForenames.Tag = "Forenames|0"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(23, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(68, 16)
        Me.Label2.TabIndex = 451
        Me.Label2.Text = "Surname"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(23, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(68, 17)
        Me.Label3.TabIndex = 450
        Me.Label3.Text = "Forenames"
        '
        'txtAdd1
        '
        Me.txtAdd1.AcceptsReturn = True
        Me.txtAdd1.BackColor = System.Drawing.SystemColors.Window
        Me.txtAdd1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAdd1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdd1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAdd1.Location = New System.Drawing.Point(23, 121)
        Me.txtAdd1.MaxLength = 35
        Me.txtAdd1.Name = "txtAdd1"
        Me.txtAdd1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAdd1.Size = New System.Drawing.Size(193, 20)
        Me.txtAdd1.TabIndex = 530
        Me.txtAdd1.Tag = "EmployeeAddress|1"
        '
        'txtAdd2
        '
        Me.txtAdd2.AcceptsReturn = True
        Me.txtAdd2.BackColor = System.Drawing.SystemColors.Window
        Me.txtAdd2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAdd2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdd2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAdd2.Location = New System.Drawing.Point(23, 143)
        Me.txtAdd2.MaxLength = 35
        Me.txtAdd2.Name = "txtAdd2"
        Me.txtAdd2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAdd2.Size = New System.Drawing.Size(193, 20)
        Me.txtAdd2.TabIndex = 540
        '
        'txtAdd3
        '
        Me.txtAdd3.AcceptsReturn = True
        Me.txtAdd3.BackColor = System.Drawing.SystemColors.Window
        Me.txtAdd3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAdd3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdd3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAdd3.Location = New System.Drawing.Point(23, 165)
        Me.txtAdd3.MaxLength = 35
        Me.txtAdd3.Name = "txtAdd3"
        Me.txtAdd3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAdd3.Size = New System.Drawing.Size(193, 20)
        Me.txtAdd3.TabIndex = 550
        '
        'txtAdd4
        '
        Me.txtAdd4.AcceptsReturn = True
        Me.txtAdd4.BackColor = System.Drawing.SystemColors.Window
        Me.txtAdd4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAdd4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdd4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAdd4.Location = New System.Drawing.Point(23, 187)
        Me.txtAdd4.MaxLength = 35
        Me.txtAdd4.Name = "txtAdd4"
        Me.txtAdd4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAdd4.Size = New System.Drawing.Size(193, 20)
        Me.txtAdd4.TabIndex = 560
        '
        'txtPostCode
        '
        Me.txtPostCode.AcceptsReturn = True
        Me.txtPostCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtPostCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPostCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPostCode.Location = New System.Drawing.Point(143, 209)
        Me.txtPostCode.MaxLength = 8
        Me.txtPostCode.Name = "txtPostCode"
        Me.txtPostCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPostCode.Size = New System.Drawing.Size(73, 20)
        Me.txtPostCode.TabIndex = 570
        '
        '_lblFormLabel_8
        '
        Me._lblFormLabel_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_8.Location = New System.Drawing.Point(23, 104)
        Me._lblFormLabel_8.Name = "_lblFormLabel_8"
        Me._lblFormLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_8.Size = New System.Drawing.Size(122, 17)
        Me._lblFormLabel_8.TabIndex = 442
        Me._lblFormLabel_8.Text = "Address"
        '
        '_lblFormLabel_9
        '
        Me._lblFormLabel_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_9.Location = New System.Drawing.Point(71, 214)
        Me._lblFormLabel_9.Name = "_lblFormLabel_9"
        Me._lblFormLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_9.Size = New System.Drawing.Size(64, 17)
        Me._lblFormLabel_9.TabIndex = 441
        Me._lblFormLabel_9.Text = "PostCode"
        Me._lblFormLabel_9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmPartnerDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(523, 399)
        Me.Controls.Add(Me.fraPartner)
        Me.Name = "frmPartnerDetails"
        Me.Text = "frmPartnerDetails"
        Me.fraPartner.ResumeLayout(False)
        Me.fraPartner.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fraPartner As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents txtNINumber As System.Windows.Forms.TextBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents mecDeathDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents chkDeceased As System.Windows.Forms.CheckBox
    Public WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents txtCoAdd1 As System.Windows.Forms.TextBox
    Public WithEvents txtCoAdd2 As System.Windows.Forms.TextBox
    Public WithEvents txtCoAdd3 As System.Windows.Forms.TextBox
    Public WithEvents txtCoAdd4 As System.Windows.Forms.TextBox
    Public WithEvents txtCoPostCode As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents txtSurname As System.Windows.Forms.TextBox
    Public WithEvents txtForenames As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtAdd1 As System.Windows.Forms.TextBox
    Public WithEvents txtAdd2 As System.Windows.Forms.TextBox
    Public WithEvents txtAdd3 As System.Windows.Forms.TextBox
    Public WithEvents txtAdd4 As System.Windows.Forms.TextBox
    Public WithEvents txtPostCode As System.Windows.Forms.TextBox
    Public WithEvents _lblFormLabel_8 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_9 As System.Windows.Forms.Label
End Class
