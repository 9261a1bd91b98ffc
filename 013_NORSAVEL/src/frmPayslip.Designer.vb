<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayslip
    Inherits System.Windows.Forms.Form

    '  Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    '  Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents chkChangeDefault As System.Windows.Forms.CheckBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents _optPayslip_16 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayslip_15 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayslip_14 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayslip_13 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayslip_12 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayslip_11 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayslip_10 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayslip_9 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayslip_8 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayslip_7 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayslip_6 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayslip_5 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayslip_4 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayslip_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayslip_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayslip_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayslip_0 As System.Windows.Forms.RadioButton
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents optPayslip As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkChangeDefault = New System.Windows.Forms.CheckBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.radMeritPayslip = New System.Windows.Forms.RadioButton
        Me.radBoxedSageSelfSeal = New System.Windows.Forms.RadioButton
        Me.RadUmbrella2 = New System.Windows.Forms.RadioButton
        Me.radSageSelfSeal = New System.Windows.Forms.RadioButton
        Me.radMachineSeal = New System.Windows.Forms.RadioButton
        Me._optPayslip_16 = New System.Windows.Forms.RadioButton
        Me._optPayslip_15 = New System.Windows.Forms.RadioButton
        Me._optPayslip_14 = New System.Windows.Forms.RadioButton
        Me._optPayslip_13 = New System.Windows.Forms.RadioButton
        Me._optPayslip_12 = New System.Windows.Forms.RadioButton
        Me._optPayslip_11 = New System.Windows.Forms.RadioButton
        Me._optPayslip_10 = New System.Windows.Forms.RadioButton
        Me._optPayslip_9 = New System.Windows.Forms.RadioButton
        Me._optPayslip_8 = New System.Windows.Forms.RadioButton
        Me._optPayslip_7 = New System.Windows.Forms.RadioButton
        Me._optPayslip_5 = New System.Windows.Forms.RadioButton
        Me._optPayslip_4 = New System.Windows.Forms.RadioButton
        Me._optPayslip_3 = New System.Windows.Forms.RadioButton
        Me._optPayslip_2 = New System.Windows.Forms.RadioButton
        Me._optPayslip_1 = New System.Windows.Forms.RadioButton
        Me._optPayslip_0 = New System.Windows.Forms.RadioButton
        Me._optPayslip_6 = New System.Windows.Forms.RadioButton
        Me.optPayslip = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.Frame1.SuspendLayout()
        CType(Me.optPayslip, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkChangeDefault
        '
        Me.chkChangeDefault.BackColor = System.Drawing.SystemColors.Control
        Me.chkChangeDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkChangeDefault.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChangeDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkChangeDefault.Location = New System.Drawing.Point(8, 318)
        Me.chkChangeDefault.Name = "chkChangeDefault"
        Me.chkChangeDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkChangeDefault.Size = New System.Drawing.Size(201, 17)
        Me.chkChangeDefault.TabIndex = 8
        Me.chkChangeDefault.Text = "Change Default Payslip"
        Me.chkChangeDefault.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(336, 318)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(73, 33)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(416, 318)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(73, 33)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "C&ancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.radMeritPayslip)
        Me.Frame1.Controls.Add(Me.radBoxedSageSelfSeal)
        Me.Frame1.Controls.Add(Me.RadUmbrella2)
        Me.Frame1.Controls.Add(Me.radSageSelfSeal)
        Me.Frame1.Controls.Add(Me.radMachineSeal)
        Me.Frame1.Controls.Add(Me._optPayslip_16)
        Me.Frame1.Controls.Add(Me._optPayslip_15)
        Me.Frame1.Controls.Add(Me._optPayslip_14)
        Me.Frame1.Controls.Add(Me._optPayslip_13)
        Me.Frame1.Controls.Add(Me._optPayslip_12)
        Me.Frame1.Controls.Add(Me._optPayslip_11)
        Me.Frame1.Controls.Add(Me._optPayslip_10)
        Me.Frame1.Controls.Add(Me._optPayslip_9)
        Me.Frame1.Controls.Add(Me._optPayslip_8)
        Me.Frame1.Controls.Add(Me._optPayslip_7)
        Me.Frame1.Controls.Add(Me._optPayslip_5)
        Me.Frame1.Controls.Add(Me._optPayslip_4)
        Me.Frame1.Controls.Add(Me._optPayslip_3)
        Me.Frame1.Controls.Add(Me._optPayslip_2)
        Me.Frame1.Controls.Add(Me._optPayslip_1)
        Me.Frame1.Controls.Add(Me._optPayslip_0)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(481, 285)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Payslip Type"
        '
        'radMeritPayslip
        '
        Me.radMeritPayslip.BackColor = System.Drawing.SystemColors.Control
        Me.radMeritPayslip.Cursor = System.Windows.Forms.Cursors.Default
        Me.radMeritPayslip.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radMeritPayslip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radMeritPayslip.Location = New System.Drawing.Point(16, 216)
        Me.radMeritPayslip.Name = "radMeritPayslip"
        Me.radMeritPayslip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radMeritPayslip.Size = New System.Drawing.Size(185, 17)
        Me.radMeritPayslip.TabIndex = 21
        Me.radMeritPayslip.TabStop = True
        Me.radMeritPayslip.Text = "Merit Payslip"
        Me.radMeritPayslip.UseVisualStyleBackColor = False
        '
        'radBoxedSageSelfSeal
        '
        Me.radBoxedSageSelfSeal.BackColor = System.Drawing.SystemColors.Control
        Me.radBoxedSageSelfSeal.Cursor = System.Windows.Forms.Cursors.Default
        Me.radBoxedSageSelfSeal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radBoxedSageSelfSeal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radBoxedSageSelfSeal.Location = New System.Drawing.Point(270, 217)
        Me.radBoxedSageSelfSeal.Name = "radBoxedSageSelfSeal"
        Me.radBoxedSageSelfSeal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radBoxedSageSelfSeal.Size = New System.Drawing.Size(185, 17)
        Me.radBoxedSageSelfSeal.TabIndex = 19
        Me.radBoxedSageSelfSeal.TabStop = True
        Me.radBoxedSageSelfSeal.Text = "Boxed Sage Self Seal Mailer"
        Me.radBoxedSageSelfSeal.UseVisualStyleBackColor = False
        '
        'RadUmbrella2
        '
        Me.RadUmbrella2.BackColor = System.Drawing.SystemColors.Control
        Me.RadUmbrella2.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadUmbrella2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadUmbrella2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadUmbrella2.Location = New System.Drawing.Point(16, 238)
        Me.RadUmbrella2.Name = "RadUmbrella2"
        Me.RadUmbrella2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadUmbrella2.Size = New System.Drawing.Size(185, 17)
        Me.RadUmbrella2.TabIndex = 10
        Me.RadUmbrella2.TabStop = True
        Me.RadUmbrella2.Text = "Umbrella Payslip 2"
        Me.RadUmbrella2.UseVisualStyleBackColor = False
        '
        'radSageSelfSeal
        '
        Me.radSageSelfSeal.BackColor = System.Drawing.SystemColors.Control
        Me.radSageSelfSeal.Cursor = System.Windows.Forms.Cursors.Default
        Me.radSageSelfSeal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSageSelfSeal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radSageSelfSeal.Location = New System.Drawing.Point(16, 193)
        Me.radSageSelfSeal.Name = "radSageSelfSeal"
        Me.radSageSelfSeal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radSageSelfSeal.Size = New System.Drawing.Size(185, 17)
        Me.radSageSelfSeal.TabIndex = 9
        Me.radSageSelfSeal.TabStop = True
        Me.radSageSelfSeal.Text = "Sage Self Seal Mailer"
        Me.radSageSelfSeal.UseVisualStyleBackColor = False
        '
        'radMachineSeal
        '
        Me.radMachineSeal.BackColor = System.Drawing.SystemColors.Control
        Me.radMachineSeal.Cursor = System.Windows.Forms.Cursors.Default
        Me.radMachineSeal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radMachineSeal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radMachineSeal.Location = New System.Drawing.Point(270, 49)
        Me.radMachineSeal.Name = "radMachineSeal"
        Me.radMachineSeal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radMachineSeal.Size = New System.Drawing.Size(205, 17)
        Me.radMachineSeal.TabIndex = 12
        Me.radMachineSeal.TabStop = True
        Me.radMachineSeal.Text = "Machine Seal Payslip Mailer QC99"
        Me.radMachineSeal.UseVisualStyleBackColor = False
        '
        '_optPayslip_16
        '
        Me._optPayslip_16.BackColor = System.Drawing.SystemColors.Control
        Me._optPayslip_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayslip_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayslip_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayslip.SetIndex(Me._optPayslip_16, CType(16, Short))
        Me._optPayslip_16.Location = New System.Drawing.Point(270, 192)
        Me._optPayslip_16.Name = "_optPayslip_16"
        Me._optPayslip_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayslip_16.Size = New System.Drawing.Size(185, 18)
        Me._optPayslip_16.TabIndex = 18
        Me._optPayslip_16.TabStop = True
        Me._optPayslip_16.Text = "Cypher Seal Payslip"
        Me._optPayslip_16.UseVisualStyleBackColor = False
        '
        '_optPayslip_15
        '
        Me._optPayslip_15.BackColor = System.Drawing.SystemColors.Control
        Me._optPayslip_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayslip_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayslip_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayslip.SetIndex(Me._optPayslip_15, CType(15, Short))
        Me._optPayslip_15.Location = New System.Drawing.Point(270, 168)
        Me._optPayslip_15.Name = "_optPayslip_15"
        Me._optPayslip_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayslip_15.Size = New System.Drawing.Size(185, 17)
        Me._optPayslip_15.TabIndex = 17
        Me._optPayslip_15.TabStop = True
        Me._optPayslip_15.Text = "Payslip CL 95"
        Me._optPayslip_15.UseVisualStyleBackColor = False
        '
        '_optPayslip_14
        '
        Me._optPayslip_14.BackColor = System.Drawing.SystemColors.Control
        Me._optPayslip_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayslip_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayslip_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayslip.SetIndex(Me._optPayslip_14, CType(14, Short))
        Me._optPayslip_14.Location = New System.Drawing.Point(270, 240)
        Me._optPayslip_14.Name = "_optPayslip_14"
        Me._optPayslip_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayslip_14.Size = New System.Drawing.Size(185, 17)
        Me._optPayslip_14.TabIndex = 20
        Me._optPayslip_14.TabStop = True
        Me._optPayslip_14.Text = "Umbrella Payslip"
        Me._optPayslip_14.UseVisualStyleBackColor = False
        '
        '_optPayslip_13
        '
        Me._optPayslip_13.BackColor = System.Drawing.SystemColors.Control
        Me._optPayslip_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayslip_13.Enabled = False
        Me._optPayslip_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayslip_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayslip.SetIndex(Me._optPayslip_13, CType(13, Short))
        Me._optPayslip_13.Location = New System.Drawing.Point(270, 144)
        Me._optPayslip_13.Name = "_optPayslip_13"
        Me._optPayslip_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayslip_13.Size = New System.Drawing.Size(185, 17)
        Me._optPayslip_13.TabIndex = 16
        Me._optPayslip_13.TabStop = True
        Me._optPayslip_13.Text = "Custom Monthly Payslip"
        Me._optPayslip_13.UseVisualStyleBackColor = False
        '
        '_optPayslip_12
        '
        Me._optPayslip_12.BackColor = System.Drawing.SystemColors.Control
        Me._optPayslip_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayslip_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayslip_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayslip.SetIndex(Me._optPayslip_12, CType(12, Short))
        Me._optPayslip_12.Location = New System.Drawing.Point(270, 120)
        Me._optPayslip_12.Name = "_optPayslip_12"
        Me._optPayslip_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayslip_12.Size = New System.Drawing.Size(185, 17)
        Me._optPayslip_12.TabIndex = 15
        Me._optPayslip_12.TabStop = True
        Me._optPayslip_12.Text = "Multi Period Payslip"
        Me._optPayslip_12.UseVisualStyleBackColor = False
        '
        '_optPayslip_11
        '
        Me._optPayslip_11.BackColor = System.Drawing.SystemColors.Control
        Me._optPayslip_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayslip_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayslip_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayslip.SetIndex(Me._optPayslip_11, CType(11, Short))
        Me._optPayslip_11.Location = New System.Drawing.Point(270, 96)
        Me._optPayslip_11.Name = "_optPayslip_11"
        Me._optPayslip_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayslip_11.Size = New System.Drawing.Size(185, 17)
        Me._optPayslip_11.TabIndex = 14
        Me._optPayslip_11.TabStop = True
        Me._optPayslip_11.Text = "Payslip Cheque"
        Me._optPayslip_11.UseVisualStyleBackColor = False
        '
        '_optPayslip_10
        '
        Me._optPayslip_10.BackColor = System.Drawing.SystemColors.Control
        Me._optPayslip_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayslip_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayslip_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayslip.SetIndex(Me._optPayslip_10, CType(10, Short))
        Me._optPayslip_10.Location = New System.Drawing.Point(270, 72)
        Me._optPayslip_10.Name = "_optPayslip_10"
        Me._optPayslip_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayslip_10.Size = New System.Drawing.Size(185, 17)
        Me._optPayslip_10.TabIndex = 13
        Me._optPayslip_10.TabStop = True
        Me._optPayslip_10.Text = "Pressure Seal 12x377sz"
        Me._optPayslip_10.UseVisualStyleBackColor = False
        '
        '_optPayslip_9
        '
        Me._optPayslip_9.BackColor = System.Drawing.SystemColors.Control
        Me._optPayslip_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayslip_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayslip_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayslip.SetIndex(Me._optPayslip_9, CType(9, Short))
        Me._optPayslip_9.Location = New System.Drawing.Point(271, 24)
        Me._optPayslip_9.Name = "_optPayslip_9"
        Me._optPayslip_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayslip_9.Size = New System.Drawing.Size(185, 17)
        Me._optPayslip_9.TabIndex = 11
        Me._optPayslip_9.TabStop = True
        Me._optPayslip_9.Text = "Self Seal Payslip Mailer QC21"
        Me._optPayslip_9.UseVisualStyleBackColor = False
        '
        '_optPayslip_8
        '
        Me._optPayslip_8.BackColor = System.Drawing.SystemColors.Control
        Me._optPayslip_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayslip_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayslip_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayslip.SetIndex(Me._optPayslip_8, CType(8, Short))
        Me._optPayslip_8.Location = New System.Drawing.Point(16, 168)
        Me._optPayslip_8.Name = "_optPayslip_8"
        Me._optPayslip_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayslip_8.Size = New System.Drawing.Size(185, 17)
        Me._optPayslip_8.TabIndex = 8
        Me._optPayslip_8.TabStop = True
        Me._optPayslip_8.Text = "Master Mailer"
        Me._optPayslip_8.UseVisualStyleBackColor = False
        '
        '_optPayslip_7
        '
        Me._optPayslip_7.BackColor = System.Drawing.SystemColors.Control
        Me._optPayslip_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayslip_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayslip_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayslip.SetIndex(Me._optPayslip_7, CType(7, Short))
        Me._optPayslip_7.Location = New System.Drawing.Point(16, 144)
        Me._optPayslip_7.Name = "_optPayslip_7"
        Me._optPayslip_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayslip_7.Size = New System.Drawing.Size(185, 17)
        Me._optPayslip_7.TabIndex = 7
        Me._optPayslip_7.TabStop = True
        Me._optPayslip_7.Text = "Employee Pay Advice"
        Me._optPayslip_7.UseVisualStyleBackColor = False
        '
        '_optPayslip_5
        '
        Me._optPayslip_5.BackColor = System.Drawing.SystemColors.Control
        Me._optPayslip_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayslip_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayslip_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayslip.SetIndex(Me._optPayslip_5, CType(5, Short))
        Me._optPayslip_5.Location = New System.Drawing.Point(16, 119)
        Me._optPayslip_5.Name = "_optPayslip_5"
        Me._optPayslip_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayslip_5.Size = New System.Drawing.Size(245, 18)
        Me._optPayslip_5.TabIndex = 6
        Me._optPayslip_5.TabStop = True
        Me._optPayslip_5.Text = "Sage Style Security (Dot Matrix) SE33"
        Me._optPayslip_5.UseVisualStyleBackColor = False
        '
        '_optPayslip_4
        '
        Me._optPayslip_4.BackColor = System.Drawing.SystemColors.Control
        Me._optPayslip_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayslip_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayslip_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayslip.SetIndex(Me._optPayslip_4, CType(4, Short))
        Me._optPayslip_4.Location = New System.Drawing.Point(16, 96)
        Me._optPayslip_4.Name = "_optPayslip_4"
        Me._optPayslip_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayslip_4.Size = New System.Drawing.Size(185, 17)
        Me._optPayslip_4.TabIndex = 5
        Me._optPayslip_4.TabStop = True
        Me._optPayslip_4.Text = "Pressure Seal Payslip OPHZ"
        Me._optPayslip_4.UseVisualStyleBackColor = False
        '
        '_optPayslip_3
        '
        Me._optPayslip_3.BackColor = System.Drawing.SystemColors.Control
        Me._optPayslip_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayslip_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayslip_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayslip.SetIndex(Me._optPayslip_3, CType(3, Short))
        Me._optPayslip_3.Location = New System.Drawing.Point(16, 72)
        Me._optPayslip_3.Name = "_optPayslip_3"
        Me._optPayslip_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayslip_3.Size = New System.Drawing.Size(185, 17)
        Me._optPayslip_3.TabIndex = 4
        Me._optPayslip_3.TabStop = True
        Me._optPayslip_3.Text = "Pressure Seal Payslip"
        Me._optPayslip_3.UseVisualStyleBackColor = False
        '
        '_optPayslip_2
        '
        Me._optPayslip_2.BackColor = System.Drawing.SystemColors.Control
        Me._optPayslip_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayslip_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayslip_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayslip.SetIndex(Me._optPayslip_2, CType(2, Short))
        Me._optPayslip_2.Location = New System.Drawing.Point(328, 261)
        Me._optPayslip_2.Name = "_optPayslip_2"
        Me._optPayslip_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayslip_2.Size = New System.Drawing.Size(139, 18)
        Me._optPayslip_2.TabIndex = 3
        Me._optPayslip_2.TabStop = True
        Me._optPayslip_2.Text = "obsolete . don't delete because it will mess up array.Security Payslip (Dot Matri" & _
            "x) QC33"
        Me._optPayslip_2.UseVisualStyleBackColor = False
        Me._optPayslip_2.Visible = False
        '
        '_optPayslip_1
        '
        Me._optPayslip_1.BackColor = System.Drawing.SystemColors.Control
        Me._optPayslip_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayslip_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayslip_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayslip.SetIndex(Me._optPayslip_1, CType(1, Short))
        Me._optPayslip_1.Location = New System.Drawing.Point(16, 48)
        Me._optPayslip_1.Name = "_optPayslip_1"
        Me._optPayslip_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayslip_1.Size = New System.Drawing.Size(185, 17)
        Me._optPayslip_1.TabIndex = 2
        Me._optPayslip_1.TabStop = True
        Me._optPayslip_1.Text = "Address Payslip QC11"
        Me._optPayslip_1.UseVisualStyleBackColor = False
        '
        '_optPayslip_0
        '
        Me._optPayslip_0.BackColor = System.Drawing.SystemColors.Control
        Me._optPayslip_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayslip_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayslip_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayslip.SetIndex(Me._optPayslip_0, CType(0, Short))
        Me._optPayslip_0.Location = New System.Drawing.Point(16, 24)
        Me._optPayslip_0.Name = "_optPayslip_0"
        Me._optPayslip_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayslip_0.Size = New System.Drawing.Size(185, 17)
        Me._optPayslip_0.TabIndex = 1
        Me._optPayslip_0.TabStop = True
        Me._optPayslip_0.Text = "Payslip QC01"
        Me._optPayslip_0.UseVisualStyleBackColor = False
        '
        '_optPayslip_6
        '
        Me._optPayslip_6.BackColor = System.Drawing.SystemColors.Control
        Me._optPayslip_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPayslip_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPayslip_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPayslip.SetIndex(Me._optPayslip_6, CType(6, Short))
        Me._optPayslip_6.Location = New System.Drawing.Point(82, 341)
        Me._optPayslip_6.Name = "_optPayslip_6"
        Me._optPayslip_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPayslip_6.Size = New System.Drawing.Size(82, 18)
        Me._optPayslip_6.TabIndex = 7
        Me._optPayslip_6.TabStop = True
        Me._optPayslip_6.Text = "obsolete"
        Me._optPayslip_6.UseVisualStyleBackColor = False
        Me._optPayslip_6.Visible = False
        '
        'frmPayslip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(496, 363)
        Me.Controls.Add(Me.chkChangeDefault)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me._optPayslip_6)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmPayslip"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Payslip Type"
        Me.Frame1.ResumeLayout(False)
        CType(Me.optPayslip, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents radMachineSeal As System.Windows.Forms.RadioButton
    Public WithEvents radSageSelfSeal As System.Windows.Forms.RadioButton
    Public WithEvents RadUmbrella2 As System.Windows.Forms.RadioButton
    Public WithEvents radBoxedSageSelfSeal As System.Windows.Forms.RadioButton
    Public WithEvents radMeritPayslip As System.Windows.Forms.RadioButton
End Class
