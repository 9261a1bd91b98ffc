<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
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
	Public WithEvents Picture2 As System.Windows.Forms.PictureBox
	Public WithEvents Picture1 As System.Windows.Forms.PictureBox
	Public WithEvents lblCompanyName As System.Windows.Forms.Label
	Public WithEvents lblTaxYear As System.Windows.Forms.Label
	Public WithEvents imgPayrollManager As System.Windows.Forms.PictureBox
	Public WithEvents imgPayrollAssistant As System.Windows.Forms.PictureBox
	Public WithEvents lblComments As System.Windows.Forms.Label
	Public WithEvents lblFiledescription As System.Windows.Forms.Label
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Public WithEvents lblLegalCopyright As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Picture2 = New System.Windows.Forms.PictureBox()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.lblTaxYear = New System.Windows.Forms.Label()
        Me.imgPayrollManager = New System.Windows.Forms.PictureBox()
        Me.imgPayrollAssistant = New System.Windows.Forms.PictureBox()
        Me.lblComments = New System.Windows.Forms.Label()
        Me.lblFiledescription = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblLegalCopyright = New System.Windows.Forms.Label()
        Me.imgTALMEVIKPayroll = New System.Windows.Forms.PictureBox()
        Me.picPayrollBureau = New System.Windows.Forms.PictureBox()
        Me.picSpecialist = New System.Windows.Forms.PictureBox()
        Me.lblAutoEnrolment = New System.Windows.Forms.Label()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPayrollManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPayrollAssistant, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTALMEVIKPayroll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPayrollBureau, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSpecialist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.Color.White
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Image = CType(resources.GetObject("Picture2.Image"), System.Drawing.Image)
        Me.Picture2.Location = New System.Drawing.Point(30, 86)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(193, 73)
        Me.Picture2.TabIndex = 6
        Me.Picture2.TabStop = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Image)
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(23, 181)
        Me.Picture1.TabIndex = 0
        Me.Picture1.TabStop = False
        '
        'lblCompanyName
        '
        Me.lblCompanyName.BackColor = System.Drawing.SystemColors.WindowText
        Me.lblCompanyName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompanyName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.ForeColor = System.Drawing.Color.White
        Me.lblCompanyName.Location = New System.Drawing.Point(0, 0)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompanyName.Size = New System.Drawing.Size(227, 16)
        Me.lblCompanyName.TabIndex = 2
        Me.lblCompanyName.Text = "lblCompanyName"
        Me.lblCompanyName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblCompanyName.Visible = False
        '
        'lblTaxYear
        '
        Me.lblTaxYear.BackColor = System.Drawing.Color.Transparent
        Me.lblTaxYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTaxYear.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxYear.ForeColor = System.Drawing.Color.Black
        Me.lblTaxYear.Location = New System.Drawing.Point(361, 26)
        Me.lblTaxYear.Name = "lblTaxYear"
        Me.lblTaxYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTaxYear.Size = New System.Drawing.Size(112, 26)
        Me.lblTaxYear.TabIndex = 7
        Me.lblTaxYear.Text = "2003-2004"
        Me.lblTaxYear.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'imgPayrollManager
        '
        Me.imgPayrollManager.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgPayrollManager.Image = CType(resources.GetObject("imgPayrollManager.Image"), System.Drawing.Image)
        Me.imgPayrollManager.Location = New System.Drawing.Point(143, 15)
        Me.imgPayrollManager.Name = "imgPayrollManager"
        Me.imgPayrollManager.Size = New System.Drawing.Size(222, 49)
        Me.imgPayrollManager.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgPayrollManager.TabIndex = 8
        Me.imgPayrollManager.TabStop = False
        '
        'imgPayrollAssistant
        '
        Me.imgPayrollAssistant.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgPayrollAssistant.Image = CType(resources.GetObject("imgPayrollAssistant.Image"), System.Drawing.Image)
        Me.imgPayrollAssistant.Location = New System.Drawing.Point(173, 10)
        Me.imgPayrollAssistant.Name = "imgPayrollAssistant"
        Me.imgPayrollAssistant.Size = New System.Drawing.Size(214, 55)
        Me.imgPayrollAssistant.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgPayrollAssistant.TabIndex = 10
        Me.imgPayrollAssistant.TabStop = False
        '
        'lblComments
        '
        Me.lblComments.BackColor = System.Drawing.Color.Transparent
        Me.lblComments.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComments.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComments.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblComments.Location = New System.Drawing.Point(218, 83)
        Me.lblComments.Name = "lblComments"
        Me.lblComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComments.Size = New System.Drawing.Size(255, 68)
        Me.lblComments.TabIndex = 5
        Me.lblComments.Text = "lblComments"
        Me.lblComments.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFiledescription
        '
        Me.lblFiledescription.BackColor = System.Drawing.Color.Transparent
        Me.lblFiledescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFiledescription.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiledescription.ForeColor = System.Drawing.Color.Black
        Me.lblFiledescription.Location = New System.Drawing.Point(195, 151)
        Me.lblFiledescription.Name = "lblFiledescription"
        Me.lblFiledescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFiledescription.Size = New System.Drawing.Size(278, 17)
        Me.lblFiledescription.TabIndex = 4
        Me.lblFiledescription.Text = "lblFiledescription"
        Me.lblFiledescription.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Black
        Me.lblVersion.Location = New System.Drawing.Point(182, 168)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVersion.Size = New System.Drawing.Size(291, 43)
        Me.lblVersion.TabIndex = 3
        Me.lblVersion.Text = "lblVersion"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLegalCopyright
        '
        Me.lblLegalCopyright.BackColor = System.Drawing.Color.Transparent
        Me.lblLegalCopyright.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLegalCopyright.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegalCopyright.ForeColor = System.Drawing.Color.Black
        Me.lblLegalCopyright.Location = New System.Drawing.Point(0, 244)
        Me.lblLegalCopyright.Name = "lblLegalCopyright"
        Me.lblLegalCopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLegalCopyright.Size = New System.Drawing.Size(507, 19)
        Me.lblLegalCopyright.TabIndex = 1
        Me.lblLegalCopyright.Text = "lblLegalNotice"
        '
        'imgTALMEVIKPayroll
        '
        Me.imgTALMEVIKPayroll.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgTALMEVIKPayroll.Image = CType(resources.GetObject("imgTALMEVIKPayroll.Image"), System.Drawing.Image)
        Me.imgTALMEVIKPayroll.Location = New System.Drawing.Point(143, 12)
        Me.imgTALMEVIKPayroll.Name = "imgTALMEVIKPayroll"
        Me.imgTALMEVIKPayroll.Size = New System.Drawing.Size(222, 51)
        Me.imgTALMEVIKPayroll.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgTALMEVIKPayroll.TabIndex = 11
        Me.imgTALMEVIKPayroll.TabStop = False
        '
        'picPayrollBureau
        '
        Me.picPayrollBureau.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPayrollBureau.Image = CType(resources.GetObject("picPayrollBureau.Image"), System.Drawing.Image)
        Me.picPayrollBureau.Location = New System.Drawing.Point(143, 23)
        Me.picPayrollBureau.Name = "picPayrollBureau"
        Me.picPayrollBureau.Size = New System.Drawing.Size(222, 30)
        Me.picPayrollBureau.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPayrollBureau.TabIndex = 13
        Me.picPayrollBureau.TabStop = False
        '
        'picSpecialist
        '
        Me.picSpecialist.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSpecialist.Image = CType(resources.GetObject("picSpecialist.Image"), System.Drawing.Image)
        Me.picSpecialist.Location = New System.Drawing.Point(143, 25)
        Me.picSpecialist.Name = "picSpecialist"
        Me.picSpecialist.Size = New System.Drawing.Size(222, 27)
        Me.picSpecialist.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSpecialist.TabIndex = 14
        Me.picSpecialist.TabStop = False
        '
        'lblAutoEnrolment
        '
        Me.lblAutoEnrolment.BackColor = System.Drawing.Color.Transparent
        Me.lblAutoEnrolment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAutoEnrolment.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAutoEnrolment.ForeColor = System.Drawing.Color.Black
        Me.lblAutoEnrolment.Location = New System.Drawing.Point(235, 52)
        Me.lblAutoEnrolment.Name = "lblAutoEnrolment"
        Me.lblAutoEnrolment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAutoEnrolment.Size = New System.Drawing.Size(130, 17)
        Me.lblAutoEnrolment.TabIndex = 15
        Me.lblAutoEnrolment.Text = "With Auto Enrolment"
        Me.lblAutoEnrolment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAutoEnrolment.Visible = False
        '
        'frmSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(506, 261)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblAutoEnrolment)
        Me.Controls.Add(Me.picSpecialist)
        Me.Controls.Add(Me.picPayrollBureau)
        Me.Controls.Add(Me.imgTALMEVIKPayroll)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.lblCompanyName)
        Me.Controls.Add(Me.lblTaxYear)
        Me.Controls.Add(Me.imgPayrollManager)
        Me.Controls.Add(Me.imgPayrollAssistant)
        Me.Controls.Add(Me.lblComments)
        Me.Controls.Add(Me.lblFiledescription)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblLegalCopyright)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplash"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPayrollManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPayrollAssistant, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgTALMEVIKPayroll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPayrollBureau, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSpecialist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents imgTALMEVIKPayroll As System.Windows.Forms.PictureBox
    Public WithEvents picPayrollBureau As System.Windows.Forms.PictureBox
    Public WithEvents picSpecialist As System.Windows.Forms.PictureBox
    Public WithEvents lblAutoEnrolment As System.Windows.Forms.Label
#End Region
End Class
