<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAdditionDeductionReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents chkPayPeriodDetails As System.Windows.Forms.CheckBox
    Public WithEvents lstLUAEO As System.Windows.Forms.CheckedListBox
    Public WithEvents chkSelectAll As System.Windows.Forms.CheckBox
    Public WithEvents lstAdditionDeduction As System.Windows.Forms.CheckedListBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdditionDeductionReport))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdOK = New System.Windows.Forms.Button
        Me.chkPayPeriodDetails = New System.Windows.Forms.CheckBox
        Me.lstLUAEO = New System.Windows.Forms.CheckedListBox
        Me.chkSelectAll = New System.Windows.Forms.CheckBox
        Me.lstAdditionDeduction = New System.Windows.Forms.CheckedListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkTotalsOnly = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(568, 312)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(65, 25)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "&OK"
        Me.ToolTip1.SetToolTip(Me.cmdOK, "Click to continue with back-processing this employee")
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'chkPayPeriodDetails
        '
        Me.chkPayPeriodDetails.BackColor = System.Drawing.SystemColors.Control
        Me.chkPayPeriodDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPayPeriodDetails.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPayPeriodDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPayPeriodDetails.Location = New System.Drawing.Point(96, 312)
        Me.chkPayPeriodDetails.Name = "chkPayPeriodDetails"
        Me.chkPayPeriodDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPayPeriodDetails.Size = New System.Drawing.Size(145, 17)
        Me.chkPayPeriodDetails.TabIndex = 5
        Me.chkPayPeriodDetails.Text = "Pay Period Details"
        Me.chkPayPeriodDetails.UseVisualStyleBackColor = False
        '
        'lstLUAEO
        '
        Me.lstLUAEO.BackColor = System.Drawing.SystemColors.Window
        Me.lstLUAEO.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstLUAEO.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLUAEO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstLUAEO.Location = New System.Drawing.Point(328, 32)
        Me.lstLUAEO.Name = "lstLUAEO"
        Me.lstLUAEO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstLUAEO.Size = New System.Drawing.Size(305, 259)
        Me.lstLUAEO.TabIndex = 4
        '
        'chkSelectAll
        '
        Me.chkSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.chkSelectAll.Checked = True
        Me.chkSelectAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSelectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSelectAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSelectAll.Location = New System.Drawing.Point(16, 312)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSelectAll.Size = New System.Drawing.Size(73, 17)
        Me.chkSelectAll.TabIndex = 2
        Me.chkSelectAll.Text = "Select All"
        Me.chkSelectAll.UseVisualStyleBackColor = False
        '
        'lstAdditionDeduction
        '
        Me.lstAdditionDeduction.BackColor = System.Drawing.SystemColors.Window
        Me.lstAdditionDeduction.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstAdditionDeduction.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstAdditionDeduction.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstAdditionDeduction.Location = New System.Drawing.Point(4, 32)
        Me.lstAdditionDeduction.Name = "lstAdditionDeduction"
        Me.lstAdditionDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstAdditionDeduction.Size = New System.Drawing.Size(321, 259)
        Me.lstAdditionDeduction.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(305, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Select 5 or all Addition Deductions and AEO's for the report."
        '
        'chkTotalsOnly
        '
        Me.chkTotalsOnly.BackColor = System.Drawing.SystemColors.Control
        Me.chkTotalsOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTotalsOnly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTotalsOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTotalsOnly.Location = New System.Drawing.Point(220, 311)
        Me.chkTotalsOnly.Name = "chkTotalsOnly"
        Me.chkTotalsOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTotalsOnly.Size = New System.Drawing.Size(145, 17)
        Me.chkTotalsOnly.TabIndex = 6
        Me.chkTotalsOnly.Text = "Totals Only"
        Me.chkTotalsOnly.UseVisualStyleBackColor = False
        '
        'frmAdditionDeductionReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(640, 340)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkTotalsOnly)
        Me.Controls.Add(Me.chkPayPeriodDetails)
        Me.Controls.Add(Me.lstLUAEO)
        Me.Controls.Add(Me.chkSelectAll)
        Me.Controls.Add(Me.lstAdditionDeduction)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdditionDeductionReport"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Addition Deduction Analysis Report"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents chkTotalsOnly As System.Windows.Forms.CheckBox
End Class
