Partial Friend Class frmDivDepLoc
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDivDepLoc))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdClose = New System.Windows.Forms.Button
        Me.lstCompany = New System.Windows.Forms.ListBox
        Me.tabDivDepLocGL = New System.Windows.Forms.TabControl
        Me._tabDivDepLocGL_TabPage0 = New System.Windows.Forms.TabPage
        Me.fraDivision = New System.Windows.Forms.Panel
        Me.lblDivisionLogo = New System.Windows.Forms.Label
        Me.cmdDivisionLogoBrowse = New System.Windows.Forms.Button
        Me.txtDivisionGLCode = New System.Windows.Forms.TextBox
        Me.txtDivisionLogo = New System.Windows.Forms.TextBox
        Me.txtDivisionShortCode = New System.Windows.Forms.TextBox
        Me.lstDivision = New System.Windows.Forms.ListBox
        Me.txtDivisionDescription = New System.Windows.Forms.TextBox
        Me.lblDivisionGLCode = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._lblFormLabel_0 = New System.Windows.Forms.Label
        Me._tabDivDepLocGL_TabPage1 = New System.Windows.Forms.TabPage
        Me.fraDepartment = New System.Windows.Forms.Panel
        Me.txtDepartmentGLCode = New System.Windows.Forms.TextBox
        Me.txtDepartmentShortCode = New System.Windows.Forms.TextBox
        Me.lstDepartment = New System.Windows.Forms.ListBox
        Me.txtDepartmentDescription = New System.Windows.Forms.TextBox
        Me.lblDepartmentGLCode = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._tabDivDepLocGL_TabPage2 = New System.Windows.Forms.TabPage
        Me.fraLocation = New System.Windows.Forms.Panel
        Me.txtLocationGLCode = New System.Windows.Forms.TextBox
        Me.txtLocationShortCode = New System.Windows.Forms.TextBox
        Me.lstLocation = New System.Windows.Forms.ListBox
        Me.txtLocationDescription = New System.Windows.Forms.TextBox
        Me.lblLocationGLCode = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me._lblFormLabel_2 = New System.Windows.Forms.Label
        Me._tabDivDepLocGL_TabPage3 = New System.Windows.Forms.TabPage
        Me.fraGLCode = New System.Windows.Forms.Panel
        Me.lvwGLCodes = New System.Windows.Forms.ListView
        Me.txtGLCode = New System.Windows.Forms.TextBox
        Me.txtGLCodeDescription = New System.Windows.Forms.TextBox
        Me._lblFormLabel_4 = New System.Windows.Forms.Label
        Me._lblFormLabel_3 = New System.Windows.Forms.Label
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.cmdUndo = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdAddNew = New System.Windows.Forms.Button
        Me.dlgBrowseOpen = New System.Windows.Forms.OpenFileDialog
        Me.tabDivDepLocGL.SuspendLayout()
        Me._tabDivDepLocGL_TabPage0.SuspendLayout()
        Me.fraDivision.SuspendLayout()
        Me._tabDivDepLocGL_TabPage1.SuspendLayout()
        Me.fraDepartment.SuspendLayout()
        Me._tabDivDepLocGL_TabPage2.SuspendLayout()
        Me.fraLocation.SuspendLayout()
        Me._tabDivDepLocGL_TabPage3.SuspendLayout()
        Me.fraGLCode.SuspendLayout()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.CausesValidation = False
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(480, 421)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(62, 33)
        Me.cmdClose.TabIndex = 20
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'lstCompany
        '
        Me.lstCompany.BackColor = System.Drawing.SystemColors.Window
        Me.lstCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCompany.ItemHeight = 14
        Me.lstCompany.Location = New System.Drawing.Point(8, 8)
        Me.lstCompany.Name = "lstCompany"
        Me.lstCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCompany.Size = New System.Drawing.Size(201, 382)
        Me.lstCompany.TabIndex = 19
        '
        'tabDivDepLocGL
        '
        Me.tabDivDepLocGL.Controls.Add(Me._tabDivDepLocGL_TabPage0)
        Me.tabDivDepLocGL.Controls.Add(Me._tabDivDepLocGL_TabPage1)
        Me.tabDivDepLocGL.Controls.Add(Me._tabDivDepLocGL_TabPage2)
        Me.tabDivDepLocGL.Controls.Add(Me._tabDivDepLocGL_TabPage3)
        Me.tabDivDepLocGL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabDivDepLocGL.ItemSize = New System.Drawing.Size(42, 18)
        Me.tabDivDepLocGL.Location = New System.Drawing.Point(216, 8)
        Me.tabDivDepLocGL.Name = "tabDivDepLocGL"
        Me.tabDivDepLocGL.SelectedIndex = 1
        Me.tabDivDepLocGL.Size = New System.Drawing.Size(330, 382)
        Me.tabDivDepLocGL.TabIndex = 21
        '
        '_tabDivDepLocGL_TabPage0
        '
        Me._tabDivDepLocGL_TabPage0.Controls.Add(Me.fraDivision)
        Me._tabDivDepLocGL_TabPage0.Controls.Add(Me._lblFormLabel_0)
        Me._tabDivDepLocGL_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._tabDivDepLocGL_TabPage0.Name = "_tabDivDepLocGL_TabPage0"
        Me._tabDivDepLocGL_TabPage0.Size = New System.Drawing.Size(322, 356)
        Me._tabDivDepLocGL_TabPage0.TabIndex = 0
        Me._tabDivDepLocGL_TabPage0.Text = "Divisions"
        Me._tabDivDepLocGL_TabPage0.UseVisualStyleBackColor = True
        '
        'fraDivision
        '
        Me.fraDivision.BackColor = System.Drawing.SystemColors.Control
        Me.fraDivision.Controls.Add(Me.lblDivisionLogo)
        Me.fraDivision.Controls.Add(Me.cmdDivisionLogoBrowse)
        Me.fraDivision.Controls.Add(Me.txtDivisionGLCode)
        Me.fraDivision.Controls.Add(Me.txtDivisionLogo)
        Me.fraDivision.Controls.Add(Me.txtDivisionShortCode)
        Me.fraDivision.Controls.Add(Me.lstDivision)
        Me.fraDivision.Controls.Add(Me.txtDivisionDescription)
        Me.fraDivision.Controls.Add(Me.lblDivisionGLCode)
        Me.fraDivision.Controls.Add(Me.Label1)
        Me.fraDivision.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraDivision.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDivision.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDivision.Location = New System.Drawing.Point(12, 22)
        Me.fraDivision.Name = "fraDivision"
        Me.fraDivision.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDivision.Size = New System.Drawing.Size(297, 325)
        Me.fraDivision.TabIndex = 27
        '
        'lblDivisionLogo
        '
        Me.lblDivisionLogo.BackColor = System.Drawing.SystemColors.Control
        Me.lblDivisionLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDivisionLogo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDivisionLogo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDivisionLogo.Location = New System.Drawing.Point(4, 285)
        Me.lblDivisionLogo.Name = "lblDivisionLogo"
        Me.lblDivisionLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDivisionLogo.Size = New System.Drawing.Size(57, 17)
        Me.lblDivisionLogo.TabIndex = 318
        Me.lblDivisionLogo.Text = "Logo"
        '
        'cmdDivisionLogoBrowse
        '
        Me.cmdDivisionLogoBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDivisionLogoBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDivisionLogoBrowse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDivisionLogoBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDivisionLogoBrowse.Location = New System.Drawing.Point(204, 280)
        Me.cmdDivisionLogoBrowse.Name = "cmdDivisionLogoBrowse"
        Me.cmdDivisionLogoBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDivisionLogoBrowse.Size = New System.Drawing.Size(54, 25)
        Me.cmdDivisionLogoBrowse.TabIndex = 317
        Me.cmdDivisionLogoBrowse.Text = "&Browse"
        Me.cmdDivisionLogoBrowse.UseVisualStyleBackColor = False
        '
        'txtDivisionGLCode
        '
        Me.txtDivisionGLCode.AcceptsReturn = True
        Me.txtDivisionGLCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtDivisionGLCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDivisionGLCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDivisionGLCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDivisionGLCode.Location = New System.Drawing.Point(72, 256)
        Me.txtDivisionGLCode.MaxLength = 10
        Me.txtDivisionGLCode.Name = "txtDivisionGLCode"
        Me.txtDivisionGLCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDivisionGLCode.Size = New System.Drawing.Size(101, 20)
        Me.txtDivisionGLCode.TabIndex = 3
        Me.txtDivisionGLCode.Tag = "DivisionName|0"
        '
        'txtDivisionLogo
        '
        Me.txtDivisionLogo.AcceptsReturn = True
        Me.txtDivisionLogo.BackColor = System.Drawing.SystemColors.Window
        Me.txtDivisionLogo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDivisionLogo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDivisionLogo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDivisionLogo.Location = New System.Drawing.Point(72, 282)
        Me.txtDivisionLogo.MaxLength = 0
        Me.txtDivisionLogo.Name = "txtDivisionLogo"
        Me.txtDivisionLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDivisionLogo.Size = New System.Drawing.Size(129, 20)
        Me.txtDivisionLogo.TabIndex = 316
        '
        'txtDivisionShortCode
        '
        Me.txtDivisionShortCode.AcceptsReturn = True
        Me.txtDivisionShortCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtDivisionShortCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDivisionShortCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDivisionShortCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDivisionShortCode.Location = New System.Drawing.Point(72, 232)
        Me.txtDivisionShortCode.MaxLength = 10
        Me.txtDivisionShortCode.Name = "txtDivisionShortCode"
        Me.txtDivisionShortCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDivisionShortCode.Size = New System.Drawing.Size(101, 20)
        Me.txtDivisionShortCode.TabIndex = 2
        Me.txtDivisionShortCode.Tag = "DivisionName|0"
        '
        'lstDivision
        '
        Me.lstDivision.BackColor = System.Drawing.SystemColors.Window
        Me.lstDivision.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstDivision.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDivision.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstDivision.ItemHeight = 14
        Me.lstDivision.Location = New System.Drawing.Point(4, 12)
        Me.lstDivision.Name = "lstDivision"
        Me.lstDivision.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstDivision.Size = New System.Drawing.Size(281, 186)
        Me.lstDivision.TabIndex = 0
        '
        'txtDivisionDescription
        '
        Me.txtDivisionDescription.AcceptsReturn = True
        Me.txtDivisionDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtDivisionDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDivisionDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDivisionDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDivisionDescription.Location = New System.Drawing.Point(4, 204)
        Me.txtDivisionDescription.MaxLength = 40
        Me.txtDivisionDescription.Name = "txtDivisionDescription"
        Me.txtDivisionDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDivisionDescription.Size = New System.Drawing.Size(281, 20)
        Me.txtDivisionDescription.TabIndex = 1
        Me.txtDivisionDescription.Tag = "DivisionName|0"
        '
        'lblDivisionGLCode
        '
        Me.lblDivisionGLCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblDivisionGLCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDivisionGLCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDivisionGLCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDivisionGLCode.Location = New System.Drawing.Point(4, 259)
        Me.lblDivisionGLCode.Name = "lblDivisionGLCode"
        Me.lblDivisionGLCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDivisionGLCode.Size = New System.Drawing.Size(57, 17)
        Me.lblDivisionGLCode.TabIndex = 34
        Me.lblDivisionGLCode.Text = "GL Code"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(4, 235)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(61, 17)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Short Code"
        '
        '_lblFormLabel_0
        '
        Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
        Me._lblFormLabel_0.Location = New System.Drawing.Point(16, 264)
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.Size = New System.Drawing.Size(129, 17)
        Me._lblFormLabel_0.TabIndex = 22
        Me._lblFormLabel_0.Text = "Division Description"
        '
        '_tabDivDepLocGL_TabPage1
        '
        Me._tabDivDepLocGL_TabPage1.Controls.Add(Me.fraDepartment)
        Me._tabDivDepLocGL_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._tabDivDepLocGL_TabPage1.Name = "_tabDivDepLocGL_TabPage1"
        Me._tabDivDepLocGL_TabPage1.Size = New System.Drawing.Size(322, 356)
        Me._tabDivDepLocGL_TabPage1.TabIndex = 1
        Me._tabDivDepLocGL_TabPage1.Text = "Departments"
        Me._tabDivDepLocGL_TabPage1.UseVisualStyleBackColor = True
        '
        'fraDepartment
        '
        Me.fraDepartment.BackColor = System.Drawing.SystemColors.Control
        Me.fraDepartment.Controls.Add(Me.txtDepartmentGLCode)
        Me.fraDepartment.Controls.Add(Me.txtDepartmentShortCode)
        Me.fraDepartment.Controls.Add(Me.lstDepartment)
        Me.fraDepartment.Controls.Add(Me.txtDepartmentDescription)
        Me.fraDepartment.Controls.Add(Me.lblDepartmentGLCode)
        Me.fraDepartment.Controls.Add(Me.Label2)
        Me.fraDepartment.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraDepartment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDepartment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDepartment.Location = New System.Drawing.Point(12, 22)
        Me.fraDepartment.Name = "fraDepartment"
        Me.fraDepartment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDepartment.Size = New System.Drawing.Size(293, 322)
        Me.fraDepartment.TabIndex = 28
        '
        'txtDepartmentGLCode
        '
        Me.txtDepartmentGLCode.AcceptsReturn = True
        Me.txtDepartmentGLCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtDepartmentGLCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDepartmentGLCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepartmentGLCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDepartmentGLCode.Location = New System.Drawing.Point(72, 256)
        Me.txtDepartmentGLCode.MaxLength = 10
        Me.txtDepartmentGLCode.Name = "txtDepartmentGLCode"
        Me.txtDepartmentGLCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDepartmentGLCode.Size = New System.Drawing.Size(101, 20)
        Me.txtDepartmentGLCode.TabIndex = 7
        Me.txtDepartmentGLCode.Tag = "DivisionName|0"
        '
        'txtDepartmentShortCode
        '
        Me.txtDepartmentShortCode.AcceptsReturn = True
        Me.txtDepartmentShortCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtDepartmentShortCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDepartmentShortCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepartmentShortCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDepartmentShortCode.Location = New System.Drawing.Point(72, 232)
        Me.txtDepartmentShortCode.MaxLength = 10
        Me.txtDepartmentShortCode.Name = "txtDepartmentShortCode"
        Me.txtDepartmentShortCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDepartmentShortCode.Size = New System.Drawing.Size(101, 20)
        Me.txtDepartmentShortCode.TabIndex = 6
        Me.txtDepartmentShortCode.Tag = "DivisionName|0"
        '
        'lstDepartment
        '
        Me.lstDepartment.BackColor = System.Drawing.SystemColors.Window
        Me.lstDepartment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstDepartment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDepartment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstDepartment.ItemHeight = 14
        Me.lstDepartment.Location = New System.Drawing.Point(4, 12)
        Me.lstDepartment.Name = "lstDepartment"
        Me.lstDepartment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstDepartment.Size = New System.Drawing.Size(281, 186)
        Me.lstDepartment.TabIndex = 4
        '
        'txtDepartmentDescription
        '
        Me.txtDepartmentDescription.AcceptsReturn = True
        Me.txtDepartmentDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtDepartmentDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDepartmentDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepartmentDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDepartmentDescription.Location = New System.Drawing.Point(4, 204)
        Me.txtDepartmentDescription.MaxLength = 40
        Me.txtDepartmentDescription.Name = "txtDepartmentDescription"
        Me.txtDepartmentDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDepartmentDescription.Size = New System.Drawing.Size(281, 20)
        Me.txtDepartmentDescription.TabIndex = 5
        Me.txtDepartmentDescription.Tag = "DepartmentName|1"
        '
        'lblDepartmentGLCode
        '
        Me.lblDepartmentGLCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblDepartmentGLCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDepartmentGLCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepartmentGLCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDepartmentGLCode.Location = New System.Drawing.Point(4, 259)
        Me.lblDepartmentGLCode.Name = "lblDepartmentGLCode"
        Me.lblDepartmentGLCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDepartmentGLCode.Size = New System.Drawing.Size(57, 17)
        Me.lblDepartmentGLCode.TabIndex = 35
        Me.lblDepartmentGLCode.Text = "GL Code"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(4, 235)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(89, 17)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Short Code"
        '
        '_tabDivDepLocGL_TabPage2
        '
        Me._tabDivDepLocGL_TabPage2.Controls.Add(Me.fraLocation)
        Me._tabDivDepLocGL_TabPage2.Controls.Add(Me._lblFormLabel_2)
        Me._tabDivDepLocGL_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._tabDivDepLocGL_TabPage2.Name = "_tabDivDepLocGL_TabPage2"
        Me._tabDivDepLocGL_TabPage2.Size = New System.Drawing.Size(322, 356)
        Me._tabDivDepLocGL_TabPage2.TabIndex = 2
        Me._tabDivDepLocGL_TabPage2.Text = "Locations"
        Me._tabDivDepLocGL_TabPage2.UseVisualStyleBackColor = True
        '
        'fraLocation
        '
        Me.fraLocation.BackColor = System.Drawing.SystemColors.Control
        Me.fraLocation.Controls.Add(Me.txtLocationGLCode)
        Me.fraLocation.Controls.Add(Me.txtLocationShortCode)
        Me.fraLocation.Controls.Add(Me.lstLocation)
        Me.fraLocation.Controls.Add(Me.txtLocationDescription)
        Me.fraLocation.Controls.Add(Me.lblLocationGLCode)
        Me.fraLocation.Controls.Add(Me.Label3)
        Me.fraLocation.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraLocation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraLocation.Location = New System.Drawing.Point(12, 22)
        Me.fraLocation.Name = "fraLocation"
        Me.fraLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraLocation.Size = New System.Drawing.Size(293, 322)
        Me.fraLocation.TabIndex = 29
        '
        'txtLocationGLCode
        '
        Me.txtLocationGLCode.AcceptsReturn = True
        Me.txtLocationGLCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtLocationGLCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLocationGLCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocationGLCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLocationGLCode.Location = New System.Drawing.Point(72, 256)
        Me.txtLocationGLCode.MaxLength = 10
        Me.txtLocationGLCode.Name = "txtLocationGLCode"
        Me.txtLocationGLCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLocationGLCode.Size = New System.Drawing.Size(101, 20)
        Me.txtLocationGLCode.TabIndex = 11
        Me.txtLocationGLCode.Tag = "DivisionName|0"
        '
        'txtLocationShortCode
        '
        Me.txtLocationShortCode.AcceptsReturn = True
        Me.txtLocationShortCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtLocationShortCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLocationShortCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocationShortCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLocationShortCode.Location = New System.Drawing.Point(72, 232)
        Me.txtLocationShortCode.MaxLength = 10
        Me.txtLocationShortCode.Name = "txtLocationShortCode"
        Me.txtLocationShortCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLocationShortCode.Size = New System.Drawing.Size(101, 20)
        Me.txtLocationShortCode.TabIndex = 10
        Me.txtLocationShortCode.Tag = "DivisionName|0"
        '
        'lstLocation
        '
        Me.lstLocation.BackColor = System.Drawing.SystemColors.Window
        Me.lstLocation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstLocation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLocation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstLocation.ItemHeight = 14
        Me.lstLocation.Location = New System.Drawing.Point(4, 12)
        Me.lstLocation.Name = "lstLocation"
        Me.lstLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstLocation.Size = New System.Drawing.Size(281, 186)
        Me.lstLocation.TabIndex = 8
        '
        'txtLocationDescription
        '
        Me.txtLocationDescription.AcceptsReturn = True
        Me.txtLocationDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtLocationDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLocationDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocationDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLocationDescription.Location = New System.Drawing.Point(4, 204)
        Me.txtLocationDescription.MaxLength = 40
        Me.txtLocationDescription.Name = "txtLocationDescription"
        Me.txtLocationDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLocationDescription.Size = New System.Drawing.Size(281, 20)
        Me.txtLocationDescription.TabIndex = 9
        Me.txtLocationDescription.Tag = "LocationName|2"
        '
        'lblLocationGLCode
        '
        Me.lblLocationGLCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblLocationGLCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLocationGLCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocationGLCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLocationGLCode.Location = New System.Drawing.Point(4, 259)
        Me.lblLocationGLCode.Name = "lblLocationGLCode"
        Me.lblLocationGLCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLocationGLCode.Size = New System.Drawing.Size(57, 17)
        Me.lblLocationGLCode.TabIndex = 36
        Me.lblLocationGLCode.Text = "GL Code"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(4, 235)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(89, 17)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Short Code"
        '
        '_lblFormLabel_2
        '
        Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
        Me._lblFormLabel_2.Location = New System.Drawing.Point(16, 264)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(129, 17)
        Me._lblFormLabel_2.TabIndex = 24
        Me._lblFormLabel_2.Text = "Location Description"
        '
        '_tabDivDepLocGL_TabPage3
        '
        Me._tabDivDepLocGL_TabPage3.Controls.Add(Me.fraGLCode)
        Me._tabDivDepLocGL_TabPage3.Controls.Add(Me._lblFormLabel_4)
        Me._tabDivDepLocGL_TabPage3.Controls.Add(Me._lblFormLabel_3)
        Me._tabDivDepLocGL_TabPage3.Location = New System.Drawing.Point(4, 22)
        Me._tabDivDepLocGL_TabPage3.Name = "_tabDivDepLocGL_TabPage3"
        Me._tabDivDepLocGL_TabPage3.Size = New System.Drawing.Size(322, 356)
        Me._tabDivDepLocGL_TabPage3.TabIndex = 3
        Me._tabDivDepLocGL_TabPage3.Text = "G/L Codes"
        Me._tabDivDepLocGL_TabPage3.UseVisualStyleBackColor = True
        '
        'fraGLCode
        '
        Me.fraGLCode.BackColor = System.Drawing.SystemColors.Control
        Me.fraGLCode.Controls.Add(Me.lvwGLCodes)
        Me.fraGLCode.Controls.Add(Me.txtGLCode)
        Me.fraGLCode.Controls.Add(Me.txtGLCodeDescription)
        Me.fraGLCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraGLCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraGLCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraGLCode.Location = New System.Drawing.Point(12, 22)
        Me.fraGLCode.Name = "fraGLCode"
        Me.fraGLCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraGLCode.Size = New System.Drawing.Size(293, 322)
        Me.fraGLCode.TabIndex = 30
        '
        'lvwGLCodes
        '
        Me.lvwGLCodes.BackColor = System.Drawing.SystemColors.Window
        Me.lvwGLCodes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwGLCodes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwGLCodes.FullRowSelect = True
        Me.lvwGLCodes.HideSelection = False
        Me.lvwGLCodes.Location = New System.Drawing.Point(4, 12)
        Me.lvwGLCodes.Name = "lvwGLCodes"
        Me.lvwGLCodes.Size = New System.Drawing.Size(281, 225)
        Me.lvwGLCodes.TabIndex = 12
        Me.lvwGLCodes.UseCompatibleStateImageBehavior = False
        Me.lvwGLCodes.View = System.Windows.Forms.View.Details
        '
        'txtGLCode
        '
        Me.txtGLCode.AcceptsReturn = True
        Me.txtGLCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtGLCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGLCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGLCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGLCode.Location = New System.Drawing.Point(4, 260)
        Me.txtGLCode.MaxLength = 20
        Me.txtGLCode.Name = "txtGLCode"
        Me.txtGLCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGLCode.Size = New System.Drawing.Size(105, 20)
        Me.txtGLCode.TabIndex = 13
        Me.txtGLCode.Tag = "GLCode|3"
        '
        'txtGLCodeDescription
        '
        Me.txtGLCodeDescription.AcceptsReturn = True
        Me.txtGLCodeDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtGLCodeDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGLCodeDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGLCodeDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGLCodeDescription.Location = New System.Drawing.Point(114, 260)
        Me.txtGLCodeDescription.MaxLength = 40
        Me.txtGLCodeDescription.Name = "txtGLCodeDescription"
        Me.txtGLCodeDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGLCodeDescription.Size = New System.Drawing.Size(171, 20)
        Me.txtGLCodeDescription.TabIndex = 14
        Me.txtGLCodeDescription.Tag = "GLDescription|3"
        '
        '_lblFormLabel_4
        '
        Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_4, CType(4, Short))
        Me._lblFormLabel_4.Location = New System.Drawing.Point(128, 264)
        Me._lblFormLabel_4.Name = "_lblFormLabel_4"
        Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_4.Size = New System.Drawing.Size(161, 17)
        Me._lblFormLabel_4.TabIndex = 26
        Me._lblFormLabel_4.Text = "General Ledger Code Description"
        '
        '_lblFormLabel_3
        '
        Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
        Me._lblFormLabel_3.Location = New System.Drawing.Point(16, 264)
        Me._lblFormLabel_3.Name = "_lblFormLabel_3"
        Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_3.Size = New System.Drawing.Size(129, 17)
        Me._lblFormLabel_3.TabIndex = 25
        Me._lblFormLabel_3.Text = "General Ledger Code"
        '
        'cmdUndo
        '
        Me.cmdUndo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUndo.CausesValidation = False
        Me.cmdUndo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUndo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUndo.Location = New System.Drawing.Point(344, 421)
        Me.cmdUndo.Name = "cmdUndo"
        Me.cmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUndo.Size = New System.Drawing.Size(62, 33)
        Me.cmdUndo.TabIndex = 32
        Me.cmdUndo.Text = "&Undo"
        Me.cmdUndo.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(412, 421)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(62, 33)
        Me.cmdSave.TabIndex = 33
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(276, 421)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(62, 33)
        Me.cmdDelete.TabIndex = 31
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdAddNew
        '
        Me.cmdAddNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddNew.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddNew.Location = New System.Drawing.Point(203, 421)
        Me.cmdAddNew.Name = "cmdAddNew"
        Me.cmdAddNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddNew.Size = New System.Drawing.Size(62, 33)
        Me.cmdAddNew.TabIndex = 30
        Me.cmdAddNew.Text = "Add &New"
        Me.cmdAddNew.UseVisualStyleBackColor = False
        '
        'frmDivDepLoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(561, 466)
        Me.Controls.Add(Me.cmdUndo)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdAddNew)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lstCompany)
        Me.Controls.Add(Me.tabDivDepLocGL)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = mstr_MODULE_NAME
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Division/Department/Location/GL Codes"
        Me.tabDivDepLocGL.ResumeLayout(False)
        Me._tabDivDepLocGL_TabPage0.ResumeLayout(False)
        Me.fraDivision.ResumeLayout(False)
        Me.fraDivision.PerformLayout()
        Me._tabDivDepLocGL_TabPage1.ResumeLayout(False)
        Me.fraDepartment.ResumeLayout(False)
        Me.fraDepartment.PerformLayout()
        Me._tabDivDepLocGL_TabPage2.ResumeLayout(False)
        Me.fraLocation.ResumeLayout(False)
        Me.fraLocation.PerformLayout()
        Me._tabDivDepLocGL_TabPage3.ResumeLayout(False)
        Me.fraGLCode.ResumeLayout(False)
        Me.fraGLCode.PerformLayout()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
