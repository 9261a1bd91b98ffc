<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVPCoNo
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
	Public WithEvents chkCoALL As System.Windows.Forms.CheckBox
	Public WithEvents cboCompany As System.Windows.Forms.ComboBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents lblCostcode As System.Windows.Forms.Label
	Public WithEvents lblMsg As System.Windows.Forms.Label
	Public WithEvents lblMsg2 As System.Windows.Forms.Label
	Public WithEvents lblmsg3 As System.Windows.Forms.Label
	Public WithEvents lblName As System.Windows.Forms.Label
	Public WithEvents lblStaffNo As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be Modified using the Windows Form Designer.
	'Do not Modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkCoALL = New System.Windows.Forms.CheckBox()
        Me.cboCompany = New System.Windows.Forms.ComboBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lblCostcode = New System.Windows.Forms.Label()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.lblMsg2 = New System.Windows.Forms.Label()
        Me.lblmsg3 = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblStaffNo = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'chkCoALL
        '
        Me.chkCoALL.BackColor = System.Drawing.SystemColors.Control
        Me.chkCoALL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCoALL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCoALL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCoALL.Location = New System.Drawing.Point(16, 168)
        Me.chkCoALL.Name = "chkCoALL"
        Me.chkCoALL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCoALL.Size = New System.Drawing.Size(257, 17)
        Me.chkCoALL.TabIndex = 1
        Me.chkCoALL.Text = "Apply to all records with an unmatched Cost Code."
        Me.chkCoALL.UseVisualStyleBackColor = False
        '
        'cboCompany
        '
        Me.cboCompany.BackColor = System.Drawing.SystemColors.Window
        Me.cboCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCompany.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCompany.Location = New System.Drawing.Point(16, 136)
        Me.cboCompany.Name = "cboCompany"
        Me.cboCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCompany.Size = New System.Drawing.Size(241, 22)
        Me.cboCompany.Sorted = True
        Me.cboCompany.TabIndex = 0
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(272, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(57, 25)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(272, 16)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(57, 25)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'lblCostcode
        '
        Me.lblCostcode.BackColor = System.Drawing.SystemColors.Control
        Me.lblCostcode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCostcode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostcode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCostcode.Location = New System.Drawing.Point(112, 69)
        Me.lblCostcode.Name = "lblCostcode"
        Me.lblCostcode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCostcode.Size = New System.Drawing.Size(145, 17)
        Me.lblCostcode.TabIndex = 8
        '
        'lblMsg
        '
        Me.lblMsg.BackColor = System.Drawing.SystemColors.Control
        Me.lblMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMsg.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMsg.Location = New System.Drawing.Point(16, 56)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMsg.Size = New System.Drawing.Size(233, 25)
        Me.lblMsg.TabIndex = 9
        Me.lblMsg.Text = "The personnel import record for this employee has a costcode of"
        '
        'lblMsg2
        '
        Me.lblMsg2.BackColor = System.Drawing.SystemColors.Control
        Me.lblMsg2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMsg2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMsg2.Location = New System.Drawing.Point(16, 83)
        Me.lblMsg2.Name = "lblMsg2"
        Me.lblMsg2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMsg2.Size = New System.Drawing.Size(241, 17)
        Me.lblMsg2.TabIndex = 7
        Me.lblMsg2.Text = "which is not linked to a payroll company."
        '
        'lblmsg3
        '
        Me.lblmsg3.BackColor = System.Drawing.SystemColors.Control
        Me.lblmsg3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblmsg3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmsg3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblmsg3.Location = New System.Drawing.Point(16, 99)
        Me.lblmsg3.Name = "lblmsg3"
        Me.lblmsg3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblmsg3.Size = New System.Drawing.Size(249, 24)
        Me.lblmsg3.TabIndex = 6
        Me.lblmsg3.Text = "Please select a company from the list below."
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.SystemColors.Control
        Me.lblName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblName.Location = New System.Drawing.Point(16, 32)
        Me.lblName.Name = "lblName"
        Me.lblName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblName.Size = New System.Drawing.Size(241, 17)
        Me.lblName.TabIndex = 5
        Me.lblName.Text = "Name:"
        '
        'lblStaffNo
        '
        Me.lblStaffNo.BackColor = System.Drawing.SystemColors.Control
        Me.lblStaffNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStaffNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStaffNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStaffNo.Location = New System.Drawing.Point(16, 8)
        Me.lblStaffNo.Name = "lblStaffNo"
        Me.lblStaffNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStaffNo.Size = New System.Drawing.Size(241, 17)
        Me.lblStaffNo.TabIndex = 4
        Me.lblStaffNo.Text = "Staff Number:"
        '
        'frmVPCoNo
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(337, 200)
        Me.Controls.Add(Me.chkCoALL)
        Me.Controls.Add(Me.cboCompany)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblCostcode)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.lblMsg2)
        Me.Controls.Add(Me.lblmsg3)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblStaffNo)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVPCoNo"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Payroll Company Number"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
