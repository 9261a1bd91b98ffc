<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBackProcessing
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
    Public WithEvents cboBackTaxWM As System.Windows.Forms.ComboBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
    Public WithEvents lblInfo As System.Windows.Forms.Label
    Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBackProcessing))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cboBackTaxWM = New System.Windows.Forms.ComboBox
        Me._lblFormLabel_0 = New System.Windows.Forms.Label
        Me._lblFormLabel_1 = New System.Windows.Forms.Label
        Me.lblInfo = New System.Windows.Forms.Label
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.chkLeaveClosed = New System.Windows.Forms.CheckBox
        Me.txtEmployeeDetails = New System.Windows.Forms.TextBox
        Me.cboPayFreq = New System.Windows.Forms.ComboBox
        Me.lblPayfrequency = New System.Windows.Forms.Label
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Enabled = False
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(188, 309)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(65, 25)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "&OK"
        Me.ToolTip1.SetToolTip(Me.cmdOK, "Click to continue with back-processing this employee")
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(117, 309)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(65, 25)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.cmdCancel, "Click to cancel back-processing this employee")
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cboBackTaxWM
        '
        Me.cboBackTaxWM.BackColor = System.Drawing.SystemColors.Window
        Me.cboBackTaxWM.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBackTaxWM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBackTaxWM.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBackTaxWM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBackTaxWM.Location = New System.Drawing.Point(204, 161)
        Me.cboBackTaxWM.Name = "cboBackTaxWM"
        Me.cboBackTaxWM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBackTaxWM.Size = New System.Drawing.Size(49, 22)
        Me.cboBackTaxWM.TabIndex = 0
        '
        '_lblFormLabel_0
        '
        Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
        Me._lblFormLabel_0.Location = New System.Drawing.Point(13, 70)
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.Size = New System.Drawing.Size(273, 81)
        Me._lblFormLabel_0.TabIndex = 5
        Me._lblFormLabel_0.Text = resources.GetString("_lblFormLabel_0.Text")
        '
        '_lblFormLabel_1
        '
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
        Me._lblFormLabel_1.Location = New System.Drawing.Point(27, 164)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(113, 17)
        Me._lblFormLabel_1.TabIndex = 4
        Me._lblFormLabel_1.Text = "Starting Tax Period"
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Control
        Me.lblInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblFormLabel.SetIndex(Me.lblInfo, CType(2, Short))
        Me.lblInfo.Location = New System.Drawing.Point(24, 265)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInfo.Size = New System.Drawing.Size(229, 31)
        Me.lblInfo.TabIndex = 2
        Me.lblInfo.Text = "Select the starting tax period for back-processing"
        '
        'chkLeaveClosed
        '
        Me.chkLeaveClosed.BackColor = System.Drawing.SystemColors.Control
        Me.chkLeaveClosed.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLeaveClosed.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLeaveClosed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLeaveClosed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLeaveClosed.Location = New System.Drawing.Point(27, 229)
        Me.chkLeaveClosed.Name = "chkLeaveClosed"
        Me.chkLeaveClosed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLeaveClosed.Size = New System.Drawing.Size(223, 18)
        Me.chkLeaveClosed.TabIndex = 11
        Me.chkLeaveClosed.Text = "Leave closed at previous period."
        Me.chkLeaveClosed.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkLeaveClosed.UseVisualStyleBackColor = False
        '
        'txtEmployeeDetails
        '
        Me.txtEmployeeDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEmployeeDetails.Location = New System.Drawing.Point(14, 4)
        Me.txtEmployeeDetails.Multiline = True
        Me.txtEmployeeDetails.Name = "txtEmployeeDetails"
        Me.txtEmployeeDetails.Size = New System.Drawing.Size(262, 63)
        Me.txtEmployeeDetails.TabIndex = 12
        '
        'cboPayFreq
        '
        Me.cboPayFreq.BackColor = System.Drawing.SystemColors.Window
        Me.cboPayFreq.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPayFreq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayFreq.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPayFreq.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayFreq.Location = New System.Drawing.Point(146, 192)
        Me.cboPayFreq.Name = "cboPayFreq"
        Me.cboPayFreq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPayFreq.Size = New System.Drawing.Size(107, 22)
        Me.cboPayFreq.TabIndex = 2562
        Me.cboPayFreq.Visible = False
        '
        'lblPayfrequency
        '
        Me.lblPayfrequency.BackColor = System.Drawing.SystemColors.Control
        Me.lblPayfrequency.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayfrequency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayfrequency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPayfrequency.Location = New System.Drawing.Point(27, 195)
        Me.lblPayfrequency.Name = "lblPayfrequency"
        Me.lblPayfrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPayfrequency.Size = New System.Drawing.Size(113, 17)
        Me.lblPayfrequency.TabIndex = 2561
        Me.lblPayfrequency.Text = "Pay Frequency"
        Me.lblPayfrequency.Visible = False
        '
        'frmBackProcessing
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(287, 346)
        Me.ControlBox = False
        Me.Controls.Add(Me.cboPayFreq)
        Me.Controls.Add(Me.lblPayfrequency)
        Me.Controls.Add(Me.txtEmployeeDetails)
        Me.Controls.Add(Me.chkLeaveClosed)
        Me.Controls.Add(Me.cboBackTaxWM)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me._lblFormLabel_0)
        Me.Controls.Add(Me._lblFormLabel_1)
        Me.Controls.Add(Me.lblInfo)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBackProcessing"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents chkLeaveClosed As System.Windows.Forms.CheckBox
    Friend WithEvents txtEmployeeDetails As System.Windows.Forms.TextBox
    Public WithEvents cboPayFreq As System.Windows.Forms.ComboBox
    Public WithEvents lblPayfrequency As System.Windows.Forms.Label
#End Region
End Class
