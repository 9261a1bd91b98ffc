<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmQuerySubStatus
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Public WithEvents cmdSent As System.Windows.Forms.Button
    Public WithEvents chkTestWebsite As System.Windows.Forms.CheckBox
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdQueryStatus As System.Windows.Forms.Button
    Public WithEvents cmdDeselectAll As System.Windows.Forms.Button
    Public WithEvents cmdSelectAll As System.Windows.Forms.Button
    Public WithEvents chkP14Part As System.Windows.Forms.CheckBox
    Public WithEvents chkP35Part As System.Windows.Forms.CheckBox
    Public WithEvents chkP38A As System.Windows.Forms.CheckBox
    Public WithEvents txtP14Part As System.Windows.Forms.TextBox
    Public WithEvents txtP35Part As System.Windows.Forms.TextBox
    Public WithEvents txtP38A As System.Windows.Forms.TextBox
    Public WithEvents chkFullComplete As System.Windows.Forms.CheckBox
    Public WithEvents txtFullComplete As System.Windows.Forms.TextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents chkVerification As System.Windows.Forms.CheckBox
    Public WithEvents txtVerification As System.Windows.Forms.TextBox
    Public WithEvents chkMonthlyReturn As System.Windows.Forms.CheckBox
    Public WithEvents txtMonthlyReturn As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents chkP46Expat As System.Windows.Forms.CheckBox
    Public WithEvents txtP46ExPat As System.Windows.Forms.TextBox
    Public WithEvents chkWNU As System.Windows.Forms.CheckBox
    Public WithEvents chkP46 As System.Windows.Forms.CheckBox
    Public WithEvents chkP453 As System.Windows.Forms.CheckBox
    Public WithEvents txtWNU As System.Windows.Forms.TextBox
    Public WithEvents txtP46 As System.Windows.Forms.TextBox
    Public WithEvents txtP453 As System.Windows.Forms.TextBox
    Public WithEvents chkP451 As System.Windows.Forms.CheckBox
    Public WithEvents txtP451 As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents lstCompany As System.Windows.Forms.ListBox
    Public WithEvents fraCompany As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkTestWebsite = New System.Windows.Forms.CheckBox()
        Me.cmdSent = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdQueryStatus = New System.Windows.Forms.Button()
        Me.cmdDeselectAll = New System.Windows.Forms.Button()
        Me.cmdSelectAll = New System.Windows.Forms.Button()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.chkP14Part = New System.Windows.Forms.CheckBox()
        Me.chkP35Part = New System.Windows.Forms.CheckBox()
        Me.chkP38A = New System.Windows.Forms.CheckBox()
        Me.txtP14Part = New System.Windows.Forms.TextBox()
        Me.txtP35Part = New System.Windows.Forms.TextBox()
        Me.txtP38A = New System.Windows.Forms.TextBox()
        Me.chkFullComplete = New System.Windows.Forms.CheckBox()
        Me.txtFullComplete = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.chkVerification = New System.Windows.Forms.CheckBox()
        Me.txtVerification = New System.Windows.Forms.TextBox()
        Me.chkMonthlyReturn = New System.Windows.Forms.CheckBox()
        Me.txtMonthlyReturn = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.chkP46Expat = New System.Windows.Forms.CheckBox()
        Me.txtP46ExPat = New System.Windows.Forms.TextBox()
        Me.chkWNU = New System.Windows.Forms.CheckBox()
        Me.chkP46 = New System.Windows.Forms.CheckBox()
        Me.chkP453 = New System.Windows.Forms.CheckBox()
        Me.txtWNU = New System.Windows.Forms.TextBox()
        Me.txtP46 = New System.Windows.Forms.TextBox()
        Me.txtP453 = New System.Windows.Forms.TextBox()
        Me.chkP451 = New System.Windows.Forms.CheckBox()
        Me.txtP451 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fraCompany = New System.Windows.Forms.GroupBox()
        Me.lstCompany = New System.Windows.Forms.ListBox()
        Me.Frame3.SuspendLayout
        Me.Frame2.SuspendLayout
        Me.Frame1.SuspendLayout
        Me.fraCompany.SuspendLayout
        Me.SuspendLayout
        '
        'chkTestWebsite
        '
        Me.chkTestWebsite.BackColor = System.Drawing.SystemColors.Control
        Me.chkTestWebsite.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTestWebsite.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkTestWebsite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTestWebsite.Location = New System.Drawing.Point(8, 416)
        Me.chkTestWebsite.Name = "chkTestWebsite"
        Me.chkTestWebsite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTestWebsite.Size = New System.Drawing.Size(65, 17)
        Me.chkTestWebsite.TabIndex = 39
        Me.chkTestWebsite.Text = "Test "
        Me.ToolTip1.SetToolTip(Me.chkTestWebsite, "Create a test file")
        Me.chkTestWebsite.UseVisualStyleBackColor = false
        '
        'cmdSent
        '
        Me.cmdSent.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSent.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSent.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdSent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSent.Location = New System.Drawing.Point(8, 432)
        Me.cmdSent.Name = "cmdSent"
        Me.cmdSent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSent.Size = New System.Drawing.Size(73, 41)
        Me.cmdSent.TabIndex = 40
        Me.cmdSent.Text = "Set to Sent"
        Me.cmdSent.UseVisualStyleBackColor = false
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(368, 432)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(76, 41)
        Me.cmdClose.TabIndex = 23
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = false
        '
        'cmdQueryStatus
        '
        Me.cmdQueryStatus.BackColor = System.Drawing.SystemColors.Control
        Me.cmdQueryStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdQueryStatus.Enabled = false
        Me.cmdQueryStatus.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdQueryStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdQueryStatus.Location = New System.Drawing.Point(280, 432)
        Me.cmdQueryStatus.Name = "cmdQueryStatus"
        Me.cmdQueryStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdQueryStatus.Size = New System.Drawing.Size(76, 41)
        Me.cmdQueryStatus.TabIndex = 22
        Me.cmdQueryStatus.Text = "&Query Status"
        Me.cmdQueryStatus.UseVisualStyleBackColor = false
        '
        'cmdDeselectAll
        '
        Me.cmdDeselectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeselectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeselectAll.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdDeselectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeselectAll.Location = New System.Drawing.Point(192, 432)
        Me.cmdDeselectAll.Name = "cmdDeselectAll"
        Me.cmdDeselectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeselectAll.Size = New System.Drawing.Size(76, 41)
        Me.cmdDeselectAll.TabIndex = 21
        Me.cmdDeselectAll.Text = "&Deselect All"
        Me.cmdDeselectAll.UseVisualStyleBackColor = false
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelectAll.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectAll.Location = New System.Drawing.Point(96, 432)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelectAll.Size = New System.Drawing.Size(76, 41)
        Me.cmdSelectAll.TabIndex = 20
        Me.cmdSelectAll.Text = "&Select All"
        Me.cmdSelectAll.UseVisualStyleBackColor = false
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.chkP14Part)
        Me.Frame3.Controls.Add(Me.chkP35Part)
        Me.Frame3.Controls.Add(Me.chkP38A)
        Me.Frame3.Controls.Add(Me.txtP14Part)
        Me.Frame3.Controls.Add(Me.txtP35Part)
        Me.Frame3.Controls.Add(Me.txtP38A)
        Me.Frame3.Controls.Add(Me.chkFullComplete)
        Me.Frame3.Controls.Add(Me.txtFullComplete)
        Me.Frame3.Controls.Add(Me.Label10)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.Controls.Add(Me.Label7)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(248, 272)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(201, 145)
        Me.Frame3.TabIndex = 28
        Me.Frame3.TabStop = false
        Me.Frame3.Text = "PAYE End of Year"
        '
        'chkP14Part
        '
        Me.chkP14Part.BackColor = System.Drawing.SystemColors.Control
        Me.chkP14Part.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkP14Part.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkP14Part.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkP14Part.Location = New System.Drawing.Point(168, 96)
        Me.chkP14Part.Name = "chkP14Part"
        Me.chkP14Part.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkP14Part.Size = New System.Drawing.Size(17, 17)
        Me.chkP14Part.TabIndex = 19
        Me.chkP14Part.Text = "Check1"
        Me.chkP14Part.UseVisualStyleBackColor = false
        '
        'chkP35Part
        '
        Me.chkP35Part.BackColor = System.Drawing.SystemColors.Control
        Me.chkP35Part.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkP35Part.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkP35Part.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkP35Part.Location = New System.Drawing.Point(168, 72)
        Me.chkP35Part.Name = "chkP35Part"
        Me.chkP35Part.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkP35Part.Size = New System.Drawing.Size(17, 17)
        Me.chkP35Part.TabIndex = 17
        Me.chkP35Part.Text = "Check1"
        Me.chkP35Part.UseVisualStyleBackColor = false
        '
        'chkP38A
        '
        Me.chkP38A.BackColor = System.Drawing.SystemColors.Control
        Me.chkP38A.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkP38A.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkP38A.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkP38A.Location = New System.Drawing.Point(168, 48)
        Me.chkP38A.Name = "chkP38A"
        Me.chkP38A.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkP38A.Size = New System.Drawing.Size(17, 17)
        Me.chkP38A.TabIndex = 15
        Me.chkP38A.Text = "Check1"
        Me.chkP38A.UseVisualStyleBackColor = false
        '
        'txtP14Part
        '
        Me.txtP14Part.AcceptsReturn = true
        Me.txtP14Part.BackColor = System.Drawing.SystemColors.Window
        Me.txtP14Part.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtP14Part.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtP14Part.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtP14Part.Location = New System.Drawing.Point(120, 96)
        Me.txtP14Part.MaxLength = 0
        Me.txtP14Part.Name = "txtP14Part"
        Me.txtP14Part.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtP14Part.Size = New System.Drawing.Size(41, 20)
        Me.txtP14Part.TabIndex = 18
        '
        'txtP35Part
        '
        Me.txtP35Part.AcceptsReturn = true
        Me.txtP35Part.BackColor = System.Drawing.SystemColors.Window
        Me.txtP35Part.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtP35Part.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtP35Part.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtP35Part.Location = New System.Drawing.Point(120, 72)
        Me.txtP35Part.MaxLength = 0
        Me.txtP35Part.Name = "txtP35Part"
        Me.txtP35Part.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtP35Part.Size = New System.Drawing.Size(41, 20)
        Me.txtP35Part.TabIndex = 16
        '
        'txtP38A
        '
        Me.txtP38A.AcceptsReturn = true
        Me.txtP38A.BackColor = System.Drawing.SystemColors.Window
        Me.txtP38A.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtP38A.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtP38A.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtP38A.Location = New System.Drawing.Point(120, 48)
        Me.txtP38A.MaxLength = 0
        Me.txtP38A.Name = "txtP38A"
        Me.txtP38A.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtP38A.Size = New System.Drawing.Size(41, 20)
        Me.txtP38A.TabIndex = 14
        '
        'chkFullComplete
        '
        Me.chkFullComplete.BackColor = System.Drawing.SystemColors.Control
        Me.chkFullComplete.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFullComplete.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkFullComplete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFullComplete.Location = New System.Drawing.Point(168, 24)
        Me.chkFullComplete.Name = "chkFullComplete"
        Me.chkFullComplete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFullComplete.Size = New System.Drawing.Size(17, 17)
        Me.chkFullComplete.TabIndex = 13
        Me.chkFullComplete.Text = "Check1"
        Me.chkFullComplete.UseVisualStyleBackColor = false
        '
        'txtFullComplete
        '
        Me.txtFullComplete.AcceptsReturn = true
        Me.txtFullComplete.BackColor = System.Drawing.SystemColors.Window
        Me.txtFullComplete.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFullComplete.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtFullComplete.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFullComplete.Location = New System.Drawing.Point(120, 24)
        Me.txtFullComplete.MaxLength = 0
        Me.txtFullComplete.Name = "txtFullComplete"
        Me.txtFullComplete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFullComplete.Size = New System.Drawing.Size(41, 20)
        Me.txtFullComplete.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(57, 17)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "P14 Part"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(57, 17)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "P35 Part"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(57, 17)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "P38A"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(105, 17)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Full and Complete"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkVerification)
        Me.Frame2.Controls.Add(Me.txtVerification)
        Me.Frame2.Controls.Add(Me.chkMonthlyReturn)
        Me.Frame2.Controls.Add(Me.txtMonthlyReturn)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(248, 168)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(201, 97)
        Me.Frame2.TabIndex = 27
        Me.Frame2.TabStop = false
        Me.Frame2.Text = "CIS"
        '
        'chkVerification
        '
        Me.chkVerification.BackColor = System.Drawing.SystemColors.Control
        Me.chkVerification.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkVerification.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkVerification.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVerification.Location = New System.Drawing.Point(168, 24)
        Me.chkVerification.Name = "chkVerification"
        Me.chkVerification.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkVerification.Size = New System.Drawing.Size(17, 17)
        Me.chkVerification.TabIndex = 9
        Me.chkVerification.Text = "Check1"
        Me.chkVerification.UseVisualStyleBackColor = false
        '
        'txtVerification
        '
        Me.txtVerification.AcceptsReturn = true
        Me.txtVerification.BackColor = System.Drawing.SystemColors.Window
        Me.txtVerification.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVerification.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtVerification.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVerification.Location = New System.Drawing.Point(120, 24)
        Me.txtVerification.MaxLength = 0
        Me.txtVerification.Name = "txtVerification"
        Me.txtVerification.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVerification.Size = New System.Drawing.Size(41, 20)
        Me.txtVerification.TabIndex = 8
        '
        'chkMonthlyReturn
        '
        Me.chkMonthlyReturn.BackColor = System.Drawing.SystemColors.Control
        Me.chkMonthlyReturn.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMonthlyReturn.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkMonthlyReturn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMonthlyReturn.Location = New System.Drawing.Point(168, 56)
        Me.chkMonthlyReturn.Name = "chkMonthlyReturn"
        Me.chkMonthlyReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMonthlyReturn.Size = New System.Drawing.Size(17, 17)
        Me.chkMonthlyReturn.TabIndex = 11
        Me.chkMonthlyReturn.Text = "Check1"
        Me.chkMonthlyReturn.UseVisualStyleBackColor = false
        '
        'txtMonthlyReturn
        '
        Me.txtMonthlyReturn.AcceptsReturn = true
        Me.txtMonthlyReturn.BackColor = System.Drawing.SystemColors.Window
        Me.txtMonthlyReturn.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMonthlyReturn.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMonthlyReturn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMonthlyReturn.Location = New System.Drawing.Point(120, 56)
        Me.txtMonthlyReturn.MaxLength = 0
        Me.txtMonthlyReturn.Name = "txtMonthlyReturn"
        Me.txtMonthlyReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMonthlyReturn.Size = New System.Drawing.Size(41, 20)
        Me.txtMonthlyReturn.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(81, 25)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Verification"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(81, 17)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Monthly Return"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.chkP46Expat)
        Me.Frame1.Controls.Add(Me.txtP46ExPat)
        Me.Frame1.Controls.Add(Me.chkWNU)
        Me.Frame1.Controls.Add(Me.chkP46)
        Me.Frame1.Controls.Add(Me.chkP453)
        Me.Frame1.Controls.Add(Me.txtWNU)
        Me.Frame1.Controls.Add(Me.txtP46)
        Me.Frame1.Controls.Add(Me.txtP453)
        Me.Frame1.Controls.Add(Me.chkP451)
        Me.Frame1.Controls.Add(Me.txtP451)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(248, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(201, 145)
        Me.Frame1.TabIndex = 26
        Me.Frame1.TabStop = false
        Me.Frame1.Text = "PAYE in Year"
        '
        'chkP46Expat
        '
        Me.chkP46Expat.BackColor = System.Drawing.SystemColors.Control
        Me.chkP46Expat.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkP46Expat.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkP46Expat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkP46Expat.Location = New System.Drawing.Point(168, 120)
        Me.chkP46Expat.Name = "chkP46Expat"
        Me.chkP46Expat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkP46Expat.Size = New System.Drawing.Size(17, 17)
        Me.chkP46Expat.TabIndex = 43
        Me.chkP46Expat.Text = "Check1"
        Me.chkP46Expat.UseVisualStyleBackColor = false
        '
        'txtP46ExPat
        '
        Me.txtP46ExPat.AcceptsReturn = true
        Me.txtP46ExPat.BackColor = System.Drawing.SystemColors.Window
        Me.txtP46ExPat.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtP46ExPat.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtP46ExPat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtP46ExPat.Location = New System.Drawing.Point(112, 120)
        Me.txtP46ExPat.MaxLength = 0
        Me.txtP46ExPat.Name = "txtP46ExPat"
        Me.txtP46ExPat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtP46ExPat.Size = New System.Drawing.Size(41, 20)
        Me.txtP46ExPat.TabIndex = 42
        Me.txtP46ExPat.Visible = false
        '
        'chkWNU
        '
        Me.chkWNU.BackColor = System.Drawing.SystemColors.Control
        Me.chkWNU.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWNU.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkWNU.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWNU.Location = New System.Drawing.Point(168, 96)
        Me.chkWNU.Name = "chkWNU"
        Me.chkWNU.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWNU.Size = New System.Drawing.Size(17, 17)
        Me.chkWNU.TabIndex = 7
        Me.chkWNU.Text = "Check1"
        Me.chkWNU.UseVisualStyleBackColor = false
        '
        'chkP46
        '
        Me.chkP46.BackColor = System.Drawing.SystemColors.Control
        Me.chkP46.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkP46.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkP46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkP46.Location = New System.Drawing.Point(168, 72)
        Me.chkP46.Name = "chkP46"
        Me.chkP46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkP46.Size = New System.Drawing.Size(17, 17)
        Me.chkP46.TabIndex = 5
        Me.chkP46.Text = "Check1"
        Me.chkP46.UseVisualStyleBackColor = false
        '
        'chkP453
        '
        Me.chkP453.BackColor = System.Drawing.SystemColors.Control
        Me.chkP453.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkP453.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkP453.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkP453.Location = New System.Drawing.Point(168, 48)
        Me.chkP453.Name = "chkP453"
        Me.chkP453.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkP453.Size = New System.Drawing.Size(17, 17)
        Me.chkP453.TabIndex = 3
        Me.chkP453.Text = "Check1"
        Me.chkP453.UseVisualStyleBackColor = false
        '
        'txtWNU
        '
        Me.txtWNU.AcceptsReturn = true
        Me.txtWNU.BackColor = System.Drawing.SystemColors.Window
        Me.txtWNU.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWNU.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtWNU.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWNU.Location = New System.Drawing.Point(112, 96)
        Me.txtWNU.MaxLength = 0
        Me.txtWNU.Name = "txtWNU"
        Me.txtWNU.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWNU.Size = New System.Drawing.Size(41, 20)
        Me.txtWNU.TabIndex = 6
        '
        'txtP46
        '
        Me.txtP46.AcceptsReturn = true
        Me.txtP46.BackColor = System.Drawing.SystemColors.Window
        Me.txtP46.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtP46.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtP46.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtP46.Location = New System.Drawing.Point(112, 72)
        Me.txtP46.MaxLength = 0
        Me.txtP46.Name = "txtP46"
        Me.txtP46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtP46.Size = New System.Drawing.Size(41, 20)
        Me.txtP46.TabIndex = 4
        '
        'txtP453
        '
        Me.txtP453.AcceptsReturn = true
        Me.txtP453.BackColor = System.Drawing.SystemColors.Window
        Me.txtP453.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtP453.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtP453.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtP453.Location = New System.Drawing.Point(112, 48)
        Me.txtP453.MaxLength = 0
        Me.txtP453.Name = "txtP453"
        Me.txtP453.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtP453.Size = New System.Drawing.Size(41, 20)
        Me.txtP453.TabIndex = 2
        '
        'chkP451
        '
        Me.chkP451.BackColor = System.Drawing.SystemColors.Control
        Me.chkP451.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkP451.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkP451.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkP451.Location = New System.Drawing.Point(168, 24)
        Me.chkP451.Name = "chkP451"
        Me.chkP451.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkP451.Size = New System.Drawing.Size(17, 17)
        Me.chkP451.TabIndex = 1
        Me.chkP451.Text = "Check1"
        Me.chkP451.UseVisualStyleBackColor = false
        '
        'txtP451
        '
        Me.txtP451.AcceptsReturn = true
        Me.txtP451.BackColor = System.Drawing.SystemColors.Window
        Me.txtP451.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtP451.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtP451.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtP451.Location = New System.Drawing.Point(112, 24)
        Me.txtP451.MaxLength = 0
        Me.txtP451.Name = "txtP451"
        Me.txtP451.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtP451.Size = New System.Drawing.Size(41, 20)
        Me.txtP451.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(16, 120)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(89, 17)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "P46 (Ex-Pat)"
        Me.Label11.Visible = false
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(57, 17)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "WNU"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(57, 17)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "P46"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "P45 (3)"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(57, 17)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "P45 (1)"
        '
        'fraCompany
        '
        Me.fraCompany.BackColor = System.Drawing.SystemColors.Control
        Me.fraCompany.Controls.Add(Me.lstCompany)
        Me.fraCompany.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.fraCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCompany.Location = New System.Drawing.Point(8, 8)
        Me.fraCompany.Name = "fraCompany"
        Me.fraCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCompany.Size = New System.Drawing.Size(233, 409)
        Me.fraCompany.TabIndex = 25
        Me.fraCompany.TabStop = false
        Me.fraCompany.Text = "Companies"
        '
        'lstCompany
        '
        Me.lstCompany.BackColor = System.Drawing.SystemColors.Window
        Me.lstCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCompany.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lstCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCompany.ItemHeight = 14
        Me.lstCompany.Location = New System.Drawing.Point(8, 16)
        Me.lstCompany.Name = "lstCompany"
        Me.lstCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCompany.Size = New System.Drawing.Size(193, 382)
        Me.lstCompany.TabIndex = 24
        '
        'frmQuerySubStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 14!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(456, 480)
        Me.Controls.Add(Me.cmdSent)
        Me.Controls.Add(Me.chkTestWebsite)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdQueryStatus)
        Me.Controls.Add(Me.cmdDeselectAll)
        Me.Controls.Add(Me.cmdSelectAll)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.fraCompany)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.KeyPreview = true
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = mstr_MODULE_NAME
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Query HMRC Submission Status"
        Me.Frame3.ResumeLayout(false)
        Me.Frame3.PerformLayout
        Me.Frame2.ResumeLayout(false)
        Me.Frame2.PerformLayout
        Me.Frame1.ResumeLayout(false)
        Me.Frame1.PerformLayout
        Me.fraCompany.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
End Class
