<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAEContact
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
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents txtFax As System.Windows.Forms.TextBox
	Public WithEvents txtTelephone As System.Windows.Forms.TextBox
	Public WithEvents txtSurname As System.Windows.Forms.TextBox
	Public WithEvents txtForename As System.Windows.Forms.TextBox
	Public WithEvents cboTitle As System.Windows.Forms.ComboBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents fraFBI As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
Me.cmdSave = New System.Windows.Forms.Button
Me.cmdClose = New System.Windows.Forms.Button
Me.cmdAddNew = New System.Windows.Forms.Button
Me.cmdDelete = New System.Windows.Forms.Button
Me.cmdUndo = New System.Windows.Forms.Button
Me.fraFBI = New System.Windows.Forms.GroupBox
Me.txtEmail = New System.Windows.Forms.TextBox
Me.Label7 = New System.Windows.Forms.Label
Me.txtCountry = New System.Windows.Forms.TextBox
Me.txtPostcode = New System.Windows.Forms.TextBox
Me.txtCompanyAddress4 = New System.Windows.Forms.TextBox
Me.txtCompanyAddress3 = New System.Windows.Forms.TextBox
Me.txtCompanyAddress2 = New System.Windows.Forms.TextBox
Me.txtCompanyAddress1 = New System.Windows.Forms.TextBox
Me._lblFormLabel_2 = New System.Windows.Forms.Label
Me._lblFormLabel_1 = New System.Windows.Forms.Label
Me._lblFormLabel_28 = New System.Windows.Forms.Label
Me.lstAEContact = New System.Windows.Forms.ListBox
Me.txtFax = New System.Windows.Forms.TextBox
Me.txtTelephone = New System.Windows.Forms.TextBox
Me.txtSurname = New System.Windows.Forms.TextBox
Me.txtForename = New System.Windows.Forms.TextBox
Me.cboTitle = New System.Windows.Forms.ComboBox
Me.Label8 = New System.Windows.Forms.Label
Me.Label6 = New System.Windows.Forms.Label
Me.Label4 = New System.Windows.Forms.Label
Me.Label3 = New System.Windows.Forms.Label
Me.Label2 = New System.Windows.Forms.Label
Me.dlgBrowseOpen = New System.Windows.Forms.OpenFileDialog
Me.fraFBI.SuspendLayout()
Me.SuspendLayout()
'
'cmdSave
'
Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdSave.Enabled = False
Me.cmdSave.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdSave.Location = New System.Drawing.Point(468, 404)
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
Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdClose.Location = New System.Drawing.Point(392, 404)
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
Me.cmdAddNew.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdAddNew.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdAddNew.Location = New System.Drawing.Point(169, 404)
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
Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdDelete.Location = New System.Drawing.Point(243, 404)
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
Me.cmdUndo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdUndo.Location = New System.Drawing.Point(317, 404)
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
Me.fraFBI.Controls.Add(Me.txtEmail)
Me.fraFBI.Controls.Add(Me.Label7)
Me.fraFBI.Controls.Add(Me.txtCountry)
Me.fraFBI.Controls.Add(Me.txtPostcode)
Me.fraFBI.Controls.Add(Me.txtCompanyAddress4)
Me.fraFBI.Controls.Add(Me.txtCompanyAddress3)
Me.fraFBI.Controls.Add(Me.txtCompanyAddress2)
Me.fraFBI.Controls.Add(Me.txtCompanyAddress1)
Me.fraFBI.Controls.Add(Me._lblFormLabel_2)
Me.fraFBI.Controls.Add(Me._lblFormLabel_1)
Me.fraFBI.Controls.Add(Me._lblFormLabel_28)
Me.fraFBI.Controls.Add(Me.lstAEContact)
Me.fraFBI.Controls.Add(Me.txtFax)
Me.fraFBI.Controls.Add(Me.txtTelephone)
Me.fraFBI.Controls.Add(Me.txtSurname)
Me.fraFBI.Controls.Add(Me.txtForename)
Me.fraFBI.Controls.Add(Me.cboTitle)
Me.fraFBI.Controls.Add(Me.Label8)
Me.fraFBI.Controls.Add(Me.Label6)
Me.fraFBI.Controls.Add(Me.Label4)
Me.fraFBI.Controls.Add(Me.Label3)
Me.fraFBI.Controls.Add(Me.Label2)
Me.fraFBI.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.fraFBI.ForeColor = System.Drawing.SystemColors.ControlText
Me.fraFBI.Location = New System.Drawing.Point(8, 8)
Me.fraFBI.Name = "fraFBI"
Me.fraFBI.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.fraFBI.Size = New System.Drawing.Size(526, 390)
Me.fraFBI.TabIndex = 9
Me.fraFBI.TabStop = False
Me.fraFBI.Text = "AE Contact"
'
'txtEmail
'
Me.txtEmail.AcceptsReturn = True
Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
Me.txtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtEmail.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtEmail.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtEmail.Location = New System.Drawing.Point(315, 146)
Me.txtEmail.MaxLength = 250
Me.txtEmail.Name = "txtEmail"
Me.txtEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtEmail.Size = New System.Drawing.Size(193, 20)
Me.txtEmail.TabIndex = 7
'
'Label7
'
Me.Label7.BackColor = System.Drawing.SystemColors.Control
Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
Me.Label7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label7.Location = New System.Drawing.Point(235, 149)
Me.Label7.Name = "Label7"
Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label7.Size = New System.Drawing.Size(74, 20)
Me.Label7.TabIndex = 1463
Me.Label7.Text = "Email"
'
'txtCountry
'
Me.txtCountry.AcceptsReturn = True
Me.txtCountry.Location = New System.Drawing.Point(415, 284)
Me.txtCountry.MaxLength = 9
Me.txtCountry.Name = "txtCountry"
Me.txtCountry.Size = New System.Drawing.Size(76, 20)
Me.txtCountry.TabIndex = 14
'
'txtPostcode
'
Me.txtPostcode.Location = New System.Drawing.Point(314, 284)
Me.txtPostcode.MaxLength = 8
Me.txtPostcode.Name = "txtPostcode"
Me.txtPostcode.Size = New System.Drawing.Size(89, 20)
Me.txtPostcode.TabIndex = 13
'
'txtCompanyAddress4
'
Me.txtCompanyAddress4.Location = New System.Drawing.Point(315, 238)
Me.txtCompanyAddress4.MaxLength = 35
Me.txtCompanyAddress4.Name = "txtCompanyAddress4"
Me.txtCompanyAddress4.Size = New System.Drawing.Size(193, 20)
Me.txtCompanyAddress4.TabIndex = 12
'
'txtCompanyAddress3
'
Me.txtCompanyAddress3.Location = New System.Drawing.Point(315, 215)
Me.txtCompanyAddress3.MaxLength = 35
Me.txtCompanyAddress3.Name = "txtCompanyAddress3"
Me.txtCompanyAddress3.Size = New System.Drawing.Size(193, 20)
Me.txtCompanyAddress3.TabIndex = 11
'
'txtCompanyAddress2
'
Me.txtCompanyAddress2.Location = New System.Drawing.Point(315, 192)
Me.txtCompanyAddress2.MaxLength = 35
Me.txtCompanyAddress2.Name = "txtCompanyAddress2"
Me.txtCompanyAddress2.Size = New System.Drawing.Size(193, 20)
Me.txtCompanyAddress2.TabIndex = 10
'
'txtCompanyAddress1
'
Me.txtCompanyAddress1.Location = New System.Drawing.Point(315, 169)
Me.txtCompanyAddress1.MaxLength = 35
Me.txtCompanyAddress1.Name = "txtCompanyAddress1"
Me.txtCompanyAddress1.Size = New System.Drawing.Size(193, 20)
Me.txtCompanyAddress1.TabIndex = 9
'
'_lblFormLabel_2
'
Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
Me._lblFormLabel_2.Location = New System.Drawing.Point(311, 267)
Me._lblFormLabel_2.Name = "_lblFormLabel_2"
Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblFormLabel_2.Size = New System.Drawing.Size(89, 15)
Me._lblFormLabel_2.TabIndex = 260
Me._lblFormLabel_2.Text = "UK Post Code"
'
'_lblFormLabel_1
'
Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
Me._lblFormLabel_1.Location = New System.Drawing.Point(235, 172)
Me._lblFormLabel_1.Name = "_lblFormLabel_1"
Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblFormLabel_1.Size = New System.Drawing.Size(73, 15)
Me._lblFormLabel_1.TabIndex = 259
Me._lblFormLabel_1.Text = "Address"
'
'_lblFormLabel_28
'
Me._lblFormLabel_28.BackColor = System.Drawing.SystemColors.Control
Me._lblFormLabel_28.Cursor = System.Windows.Forms.Cursors.Default
Me._lblFormLabel_28.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._lblFormLabel_28.ForeColor = System.Drawing.SystemColors.ControlText
Me._lblFormLabel_28.Location = New System.Drawing.Point(412, 267)
Me._lblFormLabel_28.Name = "_lblFormLabel_28"
Me._lblFormLabel_28.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblFormLabel_28.Size = New System.Drawing.Size(73, 15)
Me._lblFormLabel_28.TabIndex = 258
Me._lblFormLabel_28.Text = "Country"
'
'lstAEContact
'
Me.lstAEContact.BackColor = System.Drawing.SystemColors.Window
Me.lstAEContact.Cursor = System.Windows.Forms.Cursors.Default
Me.lstAEContact.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lstAEContact.ForeColor = System.Drawing.SystemColors.WindowText
Me.lstAEContact.ItemHeight = 14
Me.lstAEContact.Location = New System.Drawing.Point(4, 32)
Me.lstAEContact.Name = "lstAEContact"
Me.lstAEContact.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lstAEContact.Size = New System.Drawing.Size(225, 340)
Me.lstAEContact.TabIndex = 0
'
'txtFax
'
Me.txtFax.AcceptsReturn = True
Me.txtFax.BackColor = System.Drawing.SystemColors.Window
Me.txtFax.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtFax.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtFax.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtFax.Location = New System.Drawing.Point(315, 123)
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
Me.txtTelephone.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtTelephone.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtTelephone.Location = New System.Drawing.Point(315, 100)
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
Me.txtSurname.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtSurname.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtSurname.Location = New System.Drawing.Point(315, 77)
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
Me.txtForename.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtForename.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtForename.Location = New System.Drawing.Point(315, 54)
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
Me.cboTitle.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboTitle.ForeColor = System.Drawing.SystemColors.WindowText
Me.cboTitle.Location = New System.Drawing.Point(315, 29)
Me.cboTitle.Name = "cboTitle"
Me.cboTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboTitle.Size = New System.Drawing.Size(121, 22)
Me.cboTitle.TabIndex = 2
'
'Label8
'
Me.Label8.BackColor = System.Drawing.SystemColors.Control
Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
Me.Label8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label8.Location = New System.Drawing.Point(235, 126)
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
Me.Label6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label6.Location = New System.Drawing.Point(235, 103)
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
Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label4.Location = New System.Drawing.Point(235, 80)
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
Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label3.Location = New System.Drawing.Point(234, 57)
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
Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label2.Location = New System.Drawing.Point(235, 32)
Me.Label2.Name = "Label2"
Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label2.Size = New System.Drawing.Size(73, 17)
Me.Label2.TabIndex = 10
Me.Label2.Text = "Title"
'
'dlgBrowseOpen
'
'
'frmAEContact
'
Me.AcceptButton = Me.cmdSave
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.ClientSize = New System.Drawing.Size(550, 444)
Me.Controls.Add(Me.cmdUndo)
Me.Controls.Add(Me.cmdDelete)
Me.Controls.Add(Me.cmdAddNew)
Me.Controls.Add(Me.cmdSave)
Me.Controls.Add(Me.cmdClose)
Me.Controls.Add(Me.fraFBI)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
Me.KeyPreview = True
Me.Location = New System.Drawing.Point(3, 29)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "frmAEContact"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.ShowInTaskbar = False
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
Me.Text = "AE Contact "
Me.fraFBI.ResumeLayout(False)
Me.fraFBI.PerformLayout()
Me.ResumeLayout(False)

End Sub
	Public WithEvents lstAEContact As System.Windows.Forms.ListBox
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
	Public WithEvents cmdUndo As System.Windows.Forms.Button
	Public WithEvents dlgBrowseOpen As System.Windows.Forms.OpenFileDialog
	Public WithEvents txtEmail As System.Windows.Forms.TextBox
	Public WithEvents Label7 As System.Windows.Forms.Label
#End Region
End Class
