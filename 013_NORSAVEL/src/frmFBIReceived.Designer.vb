<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmFBIReceived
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
	Public WithEvents txtErrors As System.Windows.Forms.TextBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents txtSentContent As System.Windows.Forms.TextBox
	Public WithEvents _tabXML_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents txtReceivedContent As System.Windows.Forms.TextBox
	Public WithEvents _tabXML_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents tabXML As System.Windows.Forms.TabControl
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents lblStatus As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.txtErrors = New System.Windows.Forms.TextBox
		Me.tabXML = New System.Windows.Forms.TabControl
		Me._tabXML_TabPage0 = New System.Windows.Forms.TabPage
		Me.txtSentContent = New System.Windows.Forms.TextBox
		Me._tabXML_TabPage1 = New System.Windows.Forms.TabPage
		Me.txtReceivedContent = New System.Windows.Forms.TextBox
		Me.cmdOK = New System.Windows.Forms.Button
		Me.lblStatus = New System.Windows.Forms.Label
		Me.tabXML.SuspendLayout()
		Me._tabXML_TabPage0.SuspendLayout()
		Me._tabXML_TabPage1.SuspendLayout()
		Me.SuspendLayout()
		With Me.cmdCancel
			.BackColor = System.Drawing.SystemColors.Control
			.Cursor = System.Windows.Forms.Cursors.Default
			.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			.ForeColor = System.Drawing.SystemColors.ControlText
			.Location = New System.Drawing.Point(392, 336)
			.Name = "cmdCancel"
			.RightToLeft = System.Windows.Forms.RightToLeft.No
			.Size = New System.Drawing.Size(65, 30)
			.TabIndex = 4
			.Text = "&Abort"
			Me.ToolTip1.SetToolTip(Me.cmdCancel, "Abort the submission process")
			.UseVisualStyleBackColor = False
			.Visible = False
		End With
		With Me.txtErrors
			.AcceptsReturn = True
			.BackColor = System.Drawing.SystemColors.Control
			.BorderStyle = System.Windows.Forms.BorderStyle.None
			.Cursor = System.Windows.Forms.Cursors.IBeam
			.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			.ForeColor = System.Drawing.SystemColors.WindowText
			.Location = New System.Drawing.Point(8, 336)
			.MaxLength = 0
			.Multiline = True
			.Name = "txtErrors"
			.RightToLeft = System.Windows.Forms.RightToLeft.No
			.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
			.Size = New System.Drawing.Size(377, 33)
			.TabIndex = 5
			.Text = "Message OK" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
		End With
		Me.tabXML.Controls.Add(_tabXML_TabPage0)
		Me.tabXML.Controls.Add(_tabXML_TabPage1)
		Me.tabXML.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tabXML.ItemSize = New System.Drawing.Size(42, 18)
		Me.tabXML.Location = New System.Drawing.Point(8, 8)
		Me.tabXML.Name = "tabXML"
		Me.tabXML.SelectedIndex = 0
		Me.tabXML.Size = New System.Drawing.Size(521, 305)
		Me.tabXML.TabIndex = 1
		Me._tabXML_TabPage0.Controls.Add(Me.txtSentContent)
		Me._tabXML_TabPage0.Location = New System.Drawing.Point(4, 22)
		Me._tabXML_TabPage0.Name = "_tabXML_TabPage0"
		Me._tabXML_TabPage0.Size = New System.Drawing.Size(513, 279)
		Me._tabXML_TabPage0.TabIndex = 0
		Me._tabXML_TabPage0.Text = "Re&quest"
		With Me.txtSentContent
			.AcceptsReturn = True
			.BackColor = System.Drawing.SystemColors.Window
			.Cursor = System.Windows.Forms.Cursors.IBeam
			.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			.ForeColor = System.Drawing.SystemColors.WindowText
			.Location = New System.Drawing.Point(8, 32)
			.MaxLength = 0
			.Multiline = True
			.Name = "txtSentContent"
			.ReadOnly = True
			.RightToLeft = System.Windows.Forms.RightToLeft.No
			.ScrollBars = System.Windows.Forms.ScrollBars.Both
			.Size = New System.Drawing.Size(497, 265)
			.TabIndex = 3
			.WordWrap = False
		End With
		Me._tabXML_TabPage1.Controls.Add(Me.txtReceivedContent)
		Me._tabXML_TabPage1.Location = New System.Drawing.Point(4, 22)
		Me._tabXML_TabPage1.Name = "_tabXML_TabPage1"
		Me._tabXML_TabPage1.Size = New System.Drawing.Size(513, 279)
		Me._tabXML_TabPage1.TabIndex = 1
		Me._tabXML_TabPage1.Text = "Res&ponse"
		With Me.txtReceivedContent
			.AcceptsReturn = True
			.BackColor = System.Drawing.SystemColors.Window
			.Cursor = System.Windows.Forms.Cursors.IBeam
			.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			.ForeColor = System.Drawing.SystemColors.WindowText
			.Location = New System.Drawing.Point(8, 32)
			.MaxLength = 0
			.Multiline = True
			.Name = "txtReceivedContent"
			.ReadOnly = True
			.RightToLeft = System.Windows.Forms.RightToLeft.No
			.ScrollBars = System.Windows.Forms.ScrollBars.Both
			.Size = New System.Drawing.Size(505, 265)
			.TabIndex = 2
			.WordWrap = False
		End With
		With Me.cmdOK
			.BackColor = System.Drawing.SystemColors.Control
			.Cursor = System.Windows.Forms.Cursors.Default
			.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			.ForeColor = System.Drawing.SystemColors.ControlText
			.Location = New System.Drawing.Point(464, 336)
			.Name = "cmdOK"
			.RightToLeft = System.Windows.Forms.RightToLeft.No
			.Size = New System.Drawing.Size(65, 30)
			.TabIndex = 0
			.Text = "&Close"
			.UseVisualStyleBackColor = False
		End With
		With Me.lblStatus
			.BackColor = System.Drawing.SystemColors.Control
			.Cursor = System.Windows.Forms.Cursors.Default
			.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			.ForeColor = System.Drawing.SystemColors.ControlText
			.Location = New System.Drawing.Point(8, 320)
			.Name = "lblStatus"
			.RightToLeft = System.Windows.Forms.RightToLeft.No
			.Size = New System.Drawing.Size(73, 17)
			.TabIndex = 6
			.Text = "Status:"
		End With
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(547, 378)
		Me.ControlBox = False
		Me.Controls.Add(txtErrors)
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(tabXML)
		Me.Controls.Add(cmdOK)
		Me.Controls.Add(lblStatus)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmFBIReceived"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "GovTalk Messages"
		Me.tabXML.ResumeLayout(False)
		Me._tabXML_TabPage0.ResumeLayout(False)
		Me._tabXML_TabPage0.PerformLayout()
		Me._tabXML_TabPage1.ResumeLayout(False)
		Me._tabXML_TabPage1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
