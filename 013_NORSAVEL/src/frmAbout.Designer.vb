<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAbout
	Inherits System.Windows.Forms.Form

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
    Public WithEvents cmdSystemInfo As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents picTALMEVIKSideBar As System.Windows.Forms.PictureBox
    Public WithEvents lblProductName As System.Windows.Forms.Label
    Public WithEvents imgGalralia As System.Windows.Forms.PictureBox
    Public WithEvents imgDD As System.Windows.Forms.PictureBox
    Public WithEvents imgBeldenex As System.Windows.Forms.PictureBox
    Public WithEvents imgPayrollAssistant As System.Windows.Forms.PictureBox
    Public WithEvents imgPayrollManager As System.Windows.Forms.PictureBox
    Public WithEvents lblTaxYear As System.Windows.Forms.Label
    Public WithEvents lblComments As System.Windows.Forms.Label
    Public WithEvents lblFiledescription As System.Windows.Forms.Label
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Public WithEvents lblCompanyName As System.Windows.Forms.Label
    Public WithEvents lblLegalCopyright As System.Windows.Forms.Label
    Public WithEvents lblProductNameGalralia As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSystemInfo = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.picTALMEVIKSideBar = New System.Windows.Forms.PictureBox
        Me.lblProductName = New System.Windows.Forms.Label
        Me.imgGalralia = New System.Windows.Forms.PictureBox
        Me.imgDD = New System.Windows.Forms.PictureBox
        Me.imgBeldenex = New System.Windows.Forms.PictureBox
        Me.imgPayrollAssistant = New System.Windows.Forms.PictureBox
        Me.imgPayrollManager = New System.Windows.Forms.PictureBox
        Me.lblTaxYear = New System.Windows.Forms.Label
        Me.lblComments = New System.Windows.Forms.Label
        Me.lblFiledescription = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblCompanyName = New System.Windows.Forms.Label
        Me.lblLegalCopyright = New System.Windows.Forms.Label
        Me.lblProductNameGalralia = New System.Windows.Forms.Label
        Me.imgTALMEVIK = New System.Windows.Forms.PictureBox
        Me.imgTALMEVIKPayroll = New System.Windows.Forms.PictureBox
        Me.picSpecialist = New System.Windows.Forms.PictureBox
        Me.imgPayrollManagerPro = New System.Windows.Forms.PictureBox
        Me.lblAutoEnrolment = New System.Windows.Forms.Label
        Me.imgPastel = New System.Windows.Forms.PictureBox
        CType(Me.picTALMEVIKSideBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgGalralia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgDD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBeldenex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPayrollAssistant, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPayrollManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTALMEVIK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTALMEVIKPayroll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSpecialist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPayrollManagerPro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPastel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSystemInfo
        '
        Me.cmdSystemInfo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSystemInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSystemInfo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSystemInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSystemInfo.Location = New System.Drawing.Point(429, 248)
        Me.cmdSystemInfo.Name = "cmdSystemInfo"
        Me.cmdSystemInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSystemInfo.Size = New System.Drawing.Size(81, 25)
        Me.cmdSystemInfo.TabIndex = 8
        Me.cmdSystemInfo.Text = "&System Info..."
        Me.cmdSystemInfo.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(429, 280)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(81, 25)
        Me.cmdClose.TabIndex = 7
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'picTALMEVIKSideBar
        '
        Me.picTALMEVIKSideBar.BackColor = System.Drawing.Color.White
        Me.picTALMEVIKSideBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTALMEVIKSideBar.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTALMEVIKSideBar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTALMEVIKSideBar.Image = CType(resources.GetObject("picTALMEVIKSideBar.Image"), System.Drawing.Image)
        Me.picTALMEVIKSideBar.Location = New System.Drawing.Point(0, 0)
        Me.picTALMEVIKSideBar.Name = "picTALMEVIKSideBar"
        Me.picTALMEVIKSideBar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTALMEVIKSideBar.Size = New System.Drawing.Size(23, 181)
        Me.picTALMEVIKSideBar.TabIndex = 0
        Me.picTALMEVIKSideBar.TabStop = False
        '
        'lblProductName
        '
        Me.lblProductName.BackColor = System.Drawing.Color.Transparent
        Me.lblProductName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProductName.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductName.ForeColor = System.Drawing.Color.Black
        Me.lblProductName.Location = New System.Drawing.Point(4, 24)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProductName.Size = New System.Drawing.Size(430, 26)
        Me.lblProductName.TabIndex = 11
        Me.lblProductName.Text = "lblProductName"
        Me.lblProductName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'imgGalralia
        '
        Me.imgGalralia.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgGalralia.Image = CType(resources.GetObject("imgGalralia.Image"), System.Drawing.Image)
        Me.imgGalralia.Location = New System.Drawing.Point(0, 0)
        Me.imgGalralia.Name = "imgGalralia"
        Me.imgGalralia.Size = New System.Drawing.Size(249, 90)
        Me.imgGalralia.TabIndex = 12
        Me.imgGalralia.TabStop = False
        '
        'imgDD
        '
        Me.imgDD.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgDD.Image = CType(resources.GetObject("imgDD.Image"), System.Drawing.Image)
        Me.imgDD.Location = New System.Drawing.Point(0, 96)
        Me.imgDD.Name = "imgDD"
        Me.imgDD.Size = New System.Drawing.Size(259, 100)
        Me.imgDD.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgDD.TabIndex = 13
        Me.imgDD.TabStop = False
        '
        'imgBeldenex
        '
        Me.imgBeldenex.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBeldenex.Image = CType(resources.GetObject("imgBeldenex.Image"), System.Drawing.Image)
        Me.imgBeldenex.Location = New System.Drawing.Point(0, -4)
        Me.imgBeldenex.Name = "imgBeldenex"
        Me.imgBeldenex.Size = New System.Drawing.Size(71, 218)
        Me.imgBeldenex.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgBeldenex.TabIndex = 14
        Me.imgBeldenex.TabStop = False
        '
        'imgPayrollAssistant
        '
        Me.imgPayrollAssistant.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgPayrollAssistant.Image = CType(resources.GetObject("imgPayrollAssistant.Image"), System.Drawing.Image)
        Me.imgPayrollAssistant.Location = New System.Drawing.Point(180, 12)
        Me.imgPayrollAssistant.Name = "imgPayrollAssistant"
        Me.imgPayrollAssistant.Size = New System.Drawing.Size(222, 50)
        Me.imgPayrollAssistant.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgPayrollAssistant.TabIndex = 15
        Me.imgPayrollAssistant.TabStop = False
        '
        'imgPayrollManager
        '
        Me.imgPayrollManager.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgPayrollManager.Image = CType(resources.GetObject("imgPayrollManager.Image"), System.Drawing.Image)
        Me.imgPayrollManager.Location = New System.Drawing.Point(150, 14)
        Me.imgPayrollManager.Name = "imgPayrollManager"
        Me.imgPayrollManager.Size = New System.Drawing.Size(222, 50)
        Me.imgPayrollManager.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgPayrollManager.TabIndex = 17
        Me.imgPayrollManager.TabStop = False
        '
        'lblTaxYear
        '
        Me.lblTaxYear.BackColor = System.Drawing.Color.Transparent
        Me.lblTaxYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTaxYear.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxYear.ForeColor = System.Drawing.Color.Black
        Me.lblTaxYear.Location = New System.Drawing.Point(399, 24)
        Me.lblTaxYear.Name = "lblTaxYear"
        Me.lblTaxYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTaxYear.Size = New System.Drawing.Size(111, 23)
        Me.lblTaxYear.TabIndex = 10
        Me.lblTaxYear.Text = "2003-2004"
        Me.lblTaxYear.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblComments
        '
        Me.lblComments.BackColor = System.Drawing.Color.Transparent
        Me.lblComments.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComments.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComments.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblComments.Location = New System.Drawing.Point(270, 96)
        Me.lblComments.Name = "lblComments"
        Me.lblComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComments.Size = New System.Drawing.Size(240, 68)
        Me.lblComments.TabIndex = 6
        Me.lblComments.Text = "lblComments"
        Me.lblComments.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFiledescription
        '
        Me.lblFiledescription.BackColor = System.Drawing.Color.Transparent
        Me.lblFiledescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFiledescription.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiledescription.ForeColor = System.Drawing.Color.Black
        Me.lblFiledescription.Location = New System.Drawing.Point(285, 168)
        Me.lblFiledescription.Name = "lblFiledescription"
        Me.lblFiledescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFiledescription.Size = New System.Drawing.Size(229, 31)
        Me.lblFiledescription.TabIndex = 5
        Me.lblFiledescription.Text = "lblFiledescription"
        Me.lblFiledescription.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Black
        Me.lblVersion.Location = New System.Drawing.Point(288, 200)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVersion.Size = New System.Drawing.Size(222, 43)
        Me.lblVersion.TabIndex = 4
        Me.lblVersion.Text = "lblVersion"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCompanyName
        '
        Me.lblCompanyName.BackColor = System.Drawing.Color.White
        Me.lblCompanyName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompanyName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.ForeColor = System.Drawing.Color.White
        Me.lblCompanyName.Location = New System.Drawing.Point(0, 0)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompanyName.Size = New System.Drawing.Size(227, 16)
        Me.lblCompanyName.TabIndex = 3
        Me.lblCompanyName.Text = "lblCompanyName"
        Me.lblCompanyName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblCompanyName.Visible = False
        '
        'lblLegalCopyright
        '
        Me.lblLegalCopyright.BackColor = System.Drawing.Color.Transparent
        Me.lblLegalCopyright.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLegalCopyright.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegalCopyright.ForeColor = System.Drawing.Color.Black
        Me.lblLegalCopyright.Location = New System.Drawing.Point(6, 288)
        Me.lblLegalCopyright.Name = "lblLegalCopyright"
        Me.lblLegalCopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLegalCopyright.Size = New System.Drawing.Size(350, 17)
        Me.lblLegalCopyright.TabIndex = 2
        Me.lblLegalCopyright.Text = "lblLegalNotice"
        '
        'lblProductNameGalralia
        '
        Me.lblProductNameGalralia.BackColor = System.Drawing.Color.Transparent
        Me.lblProductNameGalralia.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProductNameGalralia.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductNameGalralia.ForeColor = System.Drawing.Color.Black
        Me.lblProductNameGalralia.Location = New System.Drawing.Point(248, 16)
        Me.lblProductNameGalralia.Name = "lblProductNameGalralia"
        Me.lblProductNameGalralia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProductNameGalralia.Size = New System.Drawing.Size(255, 73)
        Me.lblProductNameGalralia.TabIndex = 1
        Me.lblProductNameGalralia.Text = "lblProductName"
        Me.lblProductNameGalralia.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'imgTALMEVIK
        '
        Me.imgTALMEVIK.BackColor = System.Drawing.Color.White
        Me.imgTALMEVIK.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgTALMEVIK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.imgTALMEVIK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.imgTALMEVIK.Image = CType(resources.GetObject("imgTALMEVIK.Image"), System.Drawing.Image)
        Me.imgTALMEVIK.Location = New System.Drawing.Point(56, 96)
        Me.imgTALMEVIK.Name = "imgTALMEVIK"
        Me.imgTALMEVIK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.imgTALMEVIK.Size = New System.Drawing.Size(203, 81)
        Me.imgTALMEVIK.TabIndex = 18
        Me.imgTALMEVIK.TabStop = False
        '
        'imgTALMEVIKPayroll
        '
        Me.imgTALMEVIKPayroll.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgTALMEVIKPayroll.Image = CType(resources.GetObject("imgTALMEVIKPayroll.Image"), System.Drawing.Image)
        Me.imgTALMEVIKPayroll.Location = New System.Drawing.Point(20, 14)
        Me.imgTALMEVIKPayroll.Name = "imgTALMEVIKPayroll"
        Me.imgTALMEVIKPayroll.Size = New System.Drawing.Size(222, 49)
        Me.imgTALMEVIKPayroll.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgTALMEVIKPayroll.TabIndex = 19
        Me.imgTALMEVIKPayroll.TabStop = False
        Me.imgTALMEVIKPayroll.Visible = False
        '
        'picSpecialist
        '
        Me.picSpecialist.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSpecialist.Image = CType(resources.GetObject("picSpecialist.Image"), System.Drawing.Image)
        Me.picSpecialist.Location = New System.Drawing.Point(150, 23)
        Me.picSpecialist.Name = "picSpecialist"
        Me.picSpecialist.Size = New System.Drawing.Size(222, 27)
        Me.picSpecialist.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSpecialist.TabIndex = 20
        Me.picSpecialist.TabStop = False
        '
        'imgPayrollManagerPro
        '
        Me.imgPayrollManagerPro.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgPayrollManagerPro.Image = CType(resources.GetObject("imgPayrollManagerPro.Image"), System.Drawing.Image)
        Me.imgPayrollManagerPro.Location = New System.Drawing.Point(145, 25)
        Me.imgPayrollManagerPro.Name = "imgPayrollManagerPro"
        Me.imgPayrollManagerPro.Size = New System.Drawing.Size(217, 27)
        Me.imgPayrollManagerPro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgPayrollManagerPro.TabIndex = 21
        Me.imgPayrollManagerPro.TabStop = False
        '
        'lblAutoEnrolment
        '
        Me.lblAutoEnrolment.BackColor = System.Drawing.Color.Transparent
        Me.lblAutoEnrolment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAutoEnrolment.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAutoEnrolment.ForeColor = System.Drawing.Color.Black
        Me.lblAutoEnrolment.Location = New System.Drawing.Point(117, 182)
        Me.lblAutoEnrolment.Name = "lblAutoEnrolment"
        Me.lblAutoEnrolment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAutoEnrolment.Size = New System.Drawing.Size(130, 17)
        Me.lblAutoEnrolment.TabIndex = 22
        Me.lblAutoEnrolment.Text = "With Auto Enrolment"
        Me.lblAutoEnrolment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAutoEnrolment.Visible = False
        '
        'imgPastel
        '
        Me.imgPastel.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgPastel.Image = CType(resources.GetObject("imgPastel.Image"), System.Drawing.Image)
        Me.imgPastel.Location = New System.Drawing.Point(20, 0)
        Me.imgPastel.Name = "imgPastel"
        Me.imgPastel.Size = New System.Drawing.Size(249, 90)
        Me.imgPastel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgPastel.TabIndex = 25
        Me.imgPastel.TabStop = False
        '
        'frmAbout
        '
        Me.AcceptButton = Me.cmdClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(522, 308)
        Me.ControlBox = False
        Me.Controls.Add(Me.imgPastel)
        Me.Controls.Add(Me.imgTALMEVIKPayroll)
        Me.Controls.Add(Me.lblTaxYear)
        Me.Controls.Add(Me.lblAutoEnrolment)
        Me.Controls.Add(Me.imgPayrollManagerPro)
        Me.Controls.Add(Me.picSpecialist)
        Me.Controls.Add(Me.imgTALMEVIK)
        Me.Controls.Add(Me.cmdSystemInfo)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.picTALMEVIKSideBar)
        Me.Controls.Add(Me.lblProductName)
        Me.Controls.Add(Me.imgGalralia)
        Me.Controls.Add(Me.imgDD)
        Me.Controls.Add(Me.imgBeldenex)
        Me.Controls.Add(Me.imgPayrollAssistant)
        Me.Controls.Add(Me.imgPayrollManager)
        Me.Controls.Add(Me.lblComments)
        Me.Controls.Add(Me.lblFiledescription)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblCompanyName)
        Me.Controls.Add(Me.lblLegalCopyright)
        Me.Controls.Add(Me.lblProductNameGalralia)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.picTALMEVIKSideBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgGalralia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgDD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBeldenex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPayrollAssistant, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPayrollManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgTALMEVIK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgTALMEVIKPayroll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSpecialist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPayrollManagerPro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPastel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents imgTALMEVIK As System.Windows.Forms.PictureBox
    Public WithEvents imgTALMEVIKPayroll As System.Windows.Forms.PictureBox
    Public WithEvents picSpecialist As System.Windows.Forms.PictureBox
    Public WithEvents imgPayrollManagerPro As System.Windows.Forms.PictureBox
    Public WithEvents lblAutoEnrolment As System.Windows.Forms.Label
    Public WithEvents imgPastel As System.Windows.Forms.PictureBox
End Class
