<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSplashBeldenex
	Inherits System.Windows.Forms.Form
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
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	Public WithEvents lblComments As System.Windows.Forms.Label
	Public WithEvents lblFiledescription As System.Windows.Forms.Label
	Public WithEvents lblVersion As System.Windows.Forms.Label
	Public WithEvents lblLegalCopyright As System.Windows.Forms.Label
	Public WithEvents lblProductName As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Image1 = New System.Windows.Forms.PictureBox
		Me.lblComments = New System.Windows.Forms.Label
		Me.lblFiledescription = New System.Windows.Forms.Label
		Me.lblVersion = New System.Windows.Forms.Label
		Me.lblLegalCopyright = New System.Windows.Forms.Label
		Me.lblProductName = New System.Windows.Forms.Label
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Image1
		'
		Me.Image1.Location = New System.Drawing.Point(0, 0)
		Me.Image1.Name = "Image1"
		Me.Image1.Size = New System.Drawing.Size(100, 50)
		Me.Image1.TabIndex = 0
		Me.Image1.TabStop = False
		'
		'lblComments
		'
		Me.lblComments.BackColor = System.Drawing.Color.Transparent
		Me.lblComments.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblComments.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblComments.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblComments.Location = New System.Drawing.Point(240, 52)
		Me.lblComments.Name = "lblComments"
		Me.lblComments.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblComments.Size = New System.Drawing.Size(205, 68)
		Me.lblComments.TabIndex = 4
		Me.lblComments.Text = "lblComments"
		Me.lblComments.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblFiledescription
		'
		Me.lblFiledescription.BackColor = System.Drawing.Color.Transparent
		Me.lblFiledescription.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFiledescription.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFiledescription.ForeColor = System.Drawing.Color.Black
		Me.lblFiledescription.Location = New System.Drawing.Point(224, 136)
		Me.lblFiledescription.Name = "lblFiledescription"
		Me.lblFiledescription.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFiledescription.Size = New System.Drawing.Size(221, 31)
		Me.lblFiledescription.TabIndex = 3
		Me.lblFiledescription.Text = "lblFiledescription"
		Me.lblFiledescription.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblVersion
		'
		Me.lblVersion.BackColor = System.Drawing.Color.Transparent
		Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVersion.ForeColor = System.Drawing.Color.Black
		Me.lblVersion.Location = New System.Drawing.Point(224, 176)
		Me.lblVersion.Name = "lblVersion"
		Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVersion.Size = New System.Drawing.Size(221, 43)
		Me.lblVersion.TabIndex = 2
		Me.lblVersion.Text = "lblVersion"
		Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblLegalCopyright
		'
		Me.lblLegalCopyright.BackColor = System.Drawing.Color.Transparent
		Me.lblLegalCopyright.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLegalCopyright.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLegalCopyright.ForeColor = System.Drawing.Color.Black
		Me.lblLegalCopyright.Location = New System.Drawing.Point(6, 215)
		Me.lblLegalCopyright.Name = "lblLegalCopyright"
		Me.lblLegalCopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLegalCopyright.Size = New System.Drawing.Size(392, 17)
		Me.lblLegalCopyright.TabIndex = 1
		Me.lblLegalCopyright.Text = "lblLegalNotice"
		'
		'lblProductName
		'
		Me.lblProductName.BackColor = System.Drawing.Color.Transparent
		Me.lblProductName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProductName.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProductName.ForeColor = System.Drawing.Color.Black
		Me.lblProductName.Location = New System.Drawing.Point(76, 24)
		Me.lblProductName.Name = "lblProductName"
		Me.lblProductName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProductName.Size = New System.Drawing.Size(369, 26)
		Me.lblProductName.TabIndex = 0
		Me.lblProductName.Text = "lblProductName"
		Me.lblProductName.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'frmSplashBeldenex
		'
		Me.ClientSize = New System.Drawing.Size(292, 266)
		Me.KeyPreview = True
		Me.Name = "frmSplashBeldenex"
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
