<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateEmpAddDed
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
    Public WithEvents lblSelection As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cboDeductionDescription As System.Windows.Forms.ComboBox
    Public WithEvents cboAdditionDescription As System.Windows.Forms.ComboBox
    Public WithEvents _optAddDed_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optAddDed_0 As System.Windows.Forms.RadioButton
    Public WithEvents txtAmount As System.Windows.Forms.TextBox
    Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents cmdProcess As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents prgBulkEmpAddDed As System.Windows.Forms.ProgressBar
    Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
    Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents optAddDed As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.lblSelection = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.cboDeductionDescription = New System.Windows.Forms.ComboBox()
        Me.cboAdditionDescription = New System.Windows.Forms.ComboBox()
        Me._optAddDed_1 = New System.Windows.Forms.RadioButton()
        Me._optAddDed_0 = New System.Windows.Forms.RadioButton()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me._lblFormLabel_1 = New System.Windows.Forms.Label()
        Me.cmdProcess = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.prgBulkEmpAddDed = New System.Windows.Forms.ProgressBar()
        Me._lblFormLabel_0 = New System.Windows.Forms.Label()
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.optAddDed = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optAddDed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.lblSelection)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 32)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(377, 57)
        Me.Frame1.TabIndex = 6
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Employee Selection"
        '
        'lblSelection
        '
        Me.lblSelection.BackColor = System.Drawing.SystemColors.Control
        Me.lblSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelection.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSelection.Location = New System.Drawing.Point(16, 24)
        Me.lblSelection.Name = "lblSelection"
        Me.lblSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelection.Size = New System.Drawing.Size(345, 25)
        Me.lblSelection.TabIndex = 7
        Me.lblSelection.Text = "All Company Employees"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cboDeductionDescription)
        Me.Frame2.Controls.Add(Me.cboAdditionDescription)
        Me.Frame2.Controls.Add(Me._optAddDed_1)
        Me.Frame2.Controls.Add(Me._optAddDed_0)
        Me.Frame2.Controls.Add(Me.txtAmount)
        Me.Frame2.Controls.Add(Me._lblFormLabel_1)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 96)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(377, 105)
        Me.Frame2.TabIndex = 4
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Amendment"
        '
        'cboDeductionDescription
        '
        Me.cboDeductionDescription.BackColor = System.Drawing.SystemColors.Window
        Me.cboDeductionDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDeductionDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDeductionDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDeductionDescription.Location = New System.Drawing.Point(16, 64)
        Me.cboDeductionDescription.Name = "cboDeductionDescription"
        Me.cboDeductionDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDeductionDescription.Size = New System.Drawing.Size(177, 22)
        Me.cboDeductionDescription.TabIndex = 11
        '
        'cboAdditionDescription
        '
        Me.cboAdditionDescription.BackColor = System.Drawing.SystemColors.Window
        Me.cboAdditionDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAdditionDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAdditionDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAdditionDescription.Location = New System.Drawing.Point(16, 64)
        Me.cboAdditionDescription.Name = "cboAdditionDescription"
        Me.cboAdditionDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAdditionDescription.Size = New System.Drawing.Size(177, 22)
        Me.cboAdditionDescription.TabIndex = 10
        '
        '_optAddDed_1
        '
        Me._optAddDed_1.BackColor = System.Drawing.SystemColors.Control
        Me._optAddDed_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAddDed_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAddDed_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAddDed.SetIndex(Me._optAddDed_1, CType(1, Short))
        Me._optAddDed_1.Location = New System.Drawing.Point(104, 16)
        Me._optAddDed_1.Name = "_optAddDed_1"
        Me._optAddDed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAddDed_1.Size = New System.Drawing.Size(97, 17)
        Me._optAddDed_1.TabIndex = 9
        Me._optAddDed_1.TabStop = True
        Me._optAddDed_1.Text = "Deduction"
        Me._optAddDed_1.UseVisualStyleBackColor = False
        '
        '_optAddDed_0
        '
        Me._optAddDed_0.BackColor = System.Drawing.SystemColors.Control
        Me._optAddDed_0.Checked = True
        Me._optAddDed_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAddDed_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAddDed_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAddDed.SetIndex(Me._optAddDed_0, CType(0, Short))
        Me._optAddDed_0.Location = New System.Drawing.Point(16, 16)
        Me._optAddDed_0.Name = "_optAddDed_0"
        Me._optAddDed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAddDed_0.Size = New System.Drawing.Size(97, 17)
        Me._optAddDed_0.TabIndex = 8
        Me._optAddDed_0.TabStop = True
        Me._optAddDed_0.Text = "Addition"
        Me._optAddDed_0.UseVisualStyleBackColor = False
        '
        'txtAmount
        '
        Me.txtAmount.AcceptsReturn = True
        Me.txtAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmount.Location = New System.Drawing.Point(208, 64)
        Me.txtAmount.MaxLength = 20
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmount.Size = New System.Drawing.Size(97, 20)
        Me.txtAmount.TabIndex = 0
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblFormLabel_1
        '
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
        Me._lblFormLabel_1.Location = New System.Drawing.Point(208, 40)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(121, 17)
        Me._lblFormLabel_1.TabIndex = 5
        Me._lblFormLabel_1.Text = "Amount"
        '
        'cmdProcess
        '
        Me.cmdProcess.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProcess.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdProcess.Enabled = False
        Me.cmdProcess.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProcess.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProcess.Location = New System.Drawing.Point(320, 216)
        Me.cmdProcess.Name = "cmdProcess"
        Me.cmdProcess.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdProcess.Size = New System.Drawing.Size(65, 33)
        Me.cmdProcess.TabIndex = 2
        Me.cmdProcess.Text = "&Process"
        Me.cmdProcess.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(232, 216)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(73, 33)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'prgBulkEmpAddDed
        '
        Me.prgBulkEmpAddDed.Location = New System.Drawing.Point(0, 256)
        Me.prgBulkEmpAddDed.Name = "prgBulkEmpAddDed"
        Me.prgBulkEmpAddDed.Size = New System.Drawing.Size(401, 20)
        Me.prgBulkEmpAddDed.TabIndex = 12
        '
        '_lblFormLabel_0
        '
        Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_0.ForeColor = System.Drawing.Color.Red
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
        Me._lblFormLabel_0.Location = New System.Drawing.Point(8, 8)
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.Size = New System.Drawing.Size(385, 17)
        Me._lblFormLabel_0.TabIndex = 3
        Me._lblFormLabel_0.Text = "Ensure you have the correct employees selected before processing"
        '
        'frmCreateEmpAddDed
        '
        Me.AcceptButton = Me.cmdProcess
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(400, 280)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.cmdProcess)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.prgBulkEmpAddDed)
        Me.Controls.Add(Me._lblFormLabel_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateEmpAddDed"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create Employee Addition Deduction"
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optAddDed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
