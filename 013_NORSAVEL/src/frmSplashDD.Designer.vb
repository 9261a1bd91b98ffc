<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSplashDD
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents lblAutoEnrolment As System.Windows.Forms.Label
	Public WithEvents lblComments As System.Windows.Forms.Label
	Public WithEvents lblProductName As System.Windows.Forms.Label
	Public WithEvents lblLegalCopyright As System.Windows.Forms.Label
	Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents lblVersion As System.Windows.Forms.Label
	Public WithEvents lblFiledescription As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Me.lblAutoEnrolment = New System.Windows.Forms.Label
        Me.lblComments = New System.Windows.Forms.Label
        Me.lblProductName = New System.Windows.Forms.Label
        Me.lblLegalCopyright = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblFiledescription = New System.Windows.Forms.Label
        Me.Image1 = New System.Windows.Forms.PictureBox
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblAutoEnrolment
        '
        Me.lblAutoEnrolment.BackColor = System.Drawing.Color.Transparent
        Me.lblAutoEnrolment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAutoEnrolment.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAutoEnrolment.ForeColor = System.Drawing.Color.Black
        Me.lblAutoEnrolment.Location = New System.Drawing.Point(338, 26)
        Me.lblAutoEnrolment.Name = "lblAutoEnrolment"
        Me.lblAutoEnrolment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAutoEnrolment.Size = New System.Drawing.Size(130, 17)
        Me.lblAutoEnrolment.TabIndex = 23
        Me.lblAutoEnrolment.Text = "With Auto Enrolment"
        Me.lblAutoEnrolment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAutoEnrolment.Visible = False
        '
        'lblComments
        '
        Me.lblComments.BackColor = System.Drawing.Color.Transparent
        Me.lblComments.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComments.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComments.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblComments.Location = New System.Drawing.Point(256, 46)
        Me.lblComments.Name = "lblComments"
        Me.lblComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComments.Size = New System.Drawing.Size(205, 68)
        Me.lblComments.TabIndex = 20
        Me.lblComments.Text = "lblComments"
        Me.lblComments.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblProductName
        '
        Me.lblProductName.BackColor = System.Drawing.Color.Transparent
        Me.lblProductName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProductName.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductName.ForeColor = System.Drawing.Color.Black
        Me.lblProductName.Location = New System.Drawing.Point(60, 1)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProductName.Size = New System.Drawing.Size(405, 26)
        Me.lblProductName.TabIndex = 19
        Me.lblProductName.Text = "lblProductName"
        Me.lblProductName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLegalCopyright
        '
        Me.lblLegalCopyright.BackColor = System.Drawing.Color.Transparent
        Me.lblLegalCopyright.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLegalCopyright.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegalCopyright.ForeColor = System.Drawing.Color.Black
        Me.lblLegalCopyright.Location = New System.Drawing.Point(0, 196)
        Me.lblLegalCopyright.Name = "lblLegalCopyright"
        Me.lblLegalCopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLegalCopyright.Size = New System.Drawing.Size(331, 23)
        Me.lblLegalCopyright.TabIndex = 18
        Me.lblLegalCopyright.Text = "lblLegalNotice"
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Black
        Me.lblVersion.Location = New System.Drawing.Point(259, 163)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVersion.Size = New System.Drawing.Size(202, 43)
        Me.lblVersion.TabIndex = 22
        Me.lblVersion.Text = "lblVersion"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFiledescription
        '
        Me.lblFiledescription.BackColor = System.Drawing.Color.Transparent
        Me.lblFiledescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFiledescription.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiledescription.ForeColor = System.Drawing.Color.Black
        Me.lblFiledescription.Location = New System.Drawing.Point(264, 115)
        Me.lblFiledescription.Name = "lblFiledescription"
        Me.lblFiledescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFiledescription.Size = New System.Drawing.Size(197, 47)
        Me.lblFiledescription.TabIndex = 21
        Me.lblFiledescription.Text = "lblFiledescription"
        Me.lblFiledescription.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Location = New System.Drawing.Point(8, 52)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(249, 90)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image1.TabIndex = 24
        Me.Image1.TabStop = False
        '
        'frmSplashDD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(469, 224)
        Me.ControlBox = False
        Me.Controls.Add(Me.Image1)
        Me.Controls.Add(Me.lblAutoEnrolment)
        Me.Controls.Add(Me.lblComments)
        Me.Controls.Add(Me.lblProductName)
        Me.Controls.Add(Me.lblLegalCopyright)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblFiledescription)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplashDD"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmSplashDD"
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
#End Region 
End Class
