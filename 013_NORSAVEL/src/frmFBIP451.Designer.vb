<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmFBIP451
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
    Public WithEvents chkTestWebsite As System.Windows.Forms.CheckBox
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdBuildXML As System.Windows.Forms.Button
    Public WithEvents mecFromDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecToDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents fraLeavers As System.Windows.Forms.GroupBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents lstCompany As System.Windows.Forms.ListBox
	Public WithEvents cmdSelectAll As System.Windows.Forms.Button
	Public WithEvents cmdInverseSelection As System.Windows.Forms.Button
	Public WithEvents cmdDeselectAll As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents fraCompany As System.Windows.Forms.GroupBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkTestWebsite = New System.Windows.Forms.CheckBox
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdBuildXML = New System.Windows.Forms.Button
        Me.mecFromDate = New System.Windows.Forms.MaskedTextBox
        Me.mecToDate = New System.Windows.Forms.MaskedTextBox
        Me.cmdSelectAll = New System.Windows.Forms.Button
        Me.cmdInverseSelection = New System.Windows.Forms.Button
        Me.cmdDeselectAll = New System.Windows.Forms.Button
        Me.fraLeavers = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.fraCompany = New System.Windows.Forms.GroupBox
        Me.lstCompany = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.fraLeavers.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.fraCompany.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkTestWebsite
        '
        Me.chkTestWebsite.BackColor = System.Drawing.SystemColors.Control
        Me.chkTestWebsite.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTestWebsite.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTestWebsite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTestWebsite.Location = New System.Drawing.Point(427, 333)
        Me.chkTestWebsite.Name = "chkTestWebsite"
        Me.chkTestWebsite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTestWebsite.Size = New System.Drawing.Size(129, 17)
        Me.chkTestWebsite.TabIndex = 20
        Me.chkTestWebsite.Text = "Test "
        Me.ToolTip1.SetToolTip(Me.chkTestWebsite, "Create a test file")
        Me.chkTestWebsite.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.CausesValidation = False
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(496, 368)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(60, 41)
        Me.cmdClose.TabIndex = 18
        Me.cmdClose.Text = "C&lose"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the form")
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdBuildXML
        '
        Me.cmdBuildXML.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBuildXML.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBuildXML.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuildXML.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBuildXML.Location = New System.Drawing.Point(424, 368)
        Me.cmdBuildXML.Name = "cmdBuildXML"
        Me.cmdBuildXML.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBuildXML.Size = New System.Drawing.Size(60, 41)
        Me.cmdBuildXML.TabIndex = 17
        Me.cmdBuildXML.Text = "&Build XML"
        Me.ToolTip1.SetToolTip(Me.cmdBuildXML, "Build XML submisison file for later submission")
        Me.cmdBuildXML.UseVisualStyleBackColor = False
        '
        'mecFromDate
        '
        Me.mecFromDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecFromDate.Location = New System.Drawing.Point(80, 24)
        Me.mecFromDate.Mask = "##/##/####"
        Me.mecFromDate.Name = "mecFromDate"
        Me.mecFromDate.Size = New System.Drawing.Size(81, 20)
        Me.mecFromDate.TabIndex = 13
        Me.mecFromDate.Tag = "DOB|1"
        Me.ToolTip1.SetToolTip(Me.mecFromDate, "Employees who left on this date and later will be selected")
        '
        'mecToDate
        '
        Me.mecToDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecToDate.Location = New System.Drawing.Point(80, 48)
        Me.mecToDate.Mask = "##/##/####"
        Me.mecToDate.Name = "mecToDate"
        Me.mecToDate.Size = New System.Drawing.Size(81, 20)
        Me.mecToDate.TabIndex = 14
        Me.mecToDate.Tag = "DOB|1"
        Me.ToolTip1.SetToolTip(Me.mecToDate, "Employees who left up to and including this date will be selected")
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelectAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectAll.Location = New System.Drawing.Point(56, 368)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelectAll.Size = New System.Drawing.Size(73, 41)
        Me.cmdSelectAll.TabIndex = 8
        Me.cmdSelectAll.Text = "&SelectAll"
        Me.ToolTip1.SetToolTip(Me.cmdSelectAll, "Select all companies")
        Me.cmdSelectAll.UseVisualStyleBackColor = False
        '
        'cmdInverseSelection
        '
        Me.cmdInverseSelection.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInverseSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInverseSelection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInverseSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInverseSelection.Location = New System.Drawing.Point(216, 368)
        Me.cmdInverseSelection.Name = "cmdInverseSelection"
        Me.cmdInverseSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInverseSelection.Size = New System.Drawing.Size(73, 41)
        Me.cmdInverseSelection.TabIndex = 7
        Me.cmdInverseSelection.Text = "&Inverse Selection"
        Me.ToolTip1.SetToolTip(Me.cmdInverseSelection, "Invert your selection")
        Me.cmdInverseSelection.UseVisualStyleBackColor = False
        '
        'cmdDeselectAll
        '
        Me.cmdDeselectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeselectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeselectAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeselectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeselectAll.Location = New System.Drawing.Point(136, 368)
        Me.cmdDeselectAll.Name = "cmdDeselectAll"
        Me.cmdDeselectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeselectAll.Size = New System.Drawing.Size(73, 41)
        Me.cmdDeselectAll.TabIndex = 6
        Me.cmdDeselectAll.Text = "&Deselect All"
        Me.ToolTip1.SetToolTip(Me.cmdDeselectAll, "Deselect all companies")
        Me.cmdDeselectAll.UseVisualStyleBackColor = False
        '
        'fraLeavers
        '
        Me.fraLeavers.BackColor = System.Drawing.SystemColors.Control
        Me.fraLeavers.Controls.Add(Me.mecFromDate)
        Me.fraLeavers.Controls.Add(Me.mecToDate)
        Me.fraLeavers.Controls.Add(Me.Label5)
        Me.fraLeavers.Controls.Add(Me.Label6)
        Me.fraLeavers.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraLeavers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraLeavers.Location = New System.Drawing.Point(384, 8)
        Me.fraLeavers.Name = "fraLeavers"
        Me.fraLeavers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraLeavers.Size = New System.Drawing.Size(169, 81)
        Me.fraLeavers.TabIndex = 12
        Me.fraLeavers.TabStop = False
        Me.fraLeavers.Text = "Leavers betweeen (Inclusive)"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(65, 17)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "From Date"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(65, 17)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "To Date"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(384, 96)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(169, 73)
        Me.Frame1.TabIndex = 10
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "WARNING"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(153, 41)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "P45's should NOT be efiled if they have already been sent to HMRC by mail"
        '
        'fraCompany
        '
        Me.fraCompany.BackColor = System.Drawing.SystemColors.Control
        Me.fraCompany.Controls.Add(Me.lstCompany)
        Me.fraCompany.Controls.Add(Me.cmdSelectAll)
        Me.fraCompany.Controls.Add(Me.cmdInverseSelection)
        Me.fraCompany.Controls.Add(Me.cmdDeselectAll)
        Me.fraCompany.Controls.Add(Me.Label1)
        Me.fraCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCompany.Location = New System.Drawing.Point(8, 8)
        Me.fraCompany.Name = "fraCompany"
        Me.fraCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCompany.Size = New System.Drawing.Size(369, 419)
        Me.fraCompany.TabIndex = 0
        Me.fraCompany.TabStop = False
        '
        'lstCompany
        '
        Me.lstCompany.BackColor = System.Drawing.SystemColors.Window
        Me.lstCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCompany.ItemHeight = 14
        Me.lstCompany.Location = New System.Drawing.Point(16, 32)
        Me.lstCompany.Name = "lstCompany"
        Me.lstCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCompany.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCompany.Size = New System.Drawing.Size(329, 326)
        Me.lstCompany.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(89, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Company Name"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(384, 176)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(169, 41)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "These Xml files are sent by using schedule submission"
        '
        'frmFBIP451
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(565, 429)
        Me.Controls.Add(Me.chkTestWebsite)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdBuildXML)
        Me.Controls.Add(Me.fraLeavers)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.fraCompany)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = mstr_MODULE_NAME
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select P45(1) 's for Submission"
        Me.fraLeavers.ResumeLayout(False)
        Me.fraLeavers.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.fraCompany.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
