<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDisplayPreferences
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
    Public WithEvents _optSortBy_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optSortBy_1 As System.Windows.Forms.RadioButton
    Public WithEvents chkSortByTaxPeriod As System.Windows.Forms.CheckBox
    Public WithEvents fraSortSequence As System.Windows.Forms.GroupBox
    Public WithEvents chkTreeViewDisplayOrder As System.Windows.Forms.CheckBox
    Public WithEvents cboCompany As System.Windows.Forms.ComboBox
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents chkExpandTree As System.Windows.Forms.CheckBox
    Public WithEvents chkIncludeLeavers As System.Windows.Forms.CheckBox
    Public WithEvents cboLevel3 As System.Windows.Forms.ComboBox
    Public WithEvents cboLevel2 As System.Windows.Forms.ComboBox
    Public WithEvents cboLevel1 As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
    Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents optSortBy As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDisplayPreferences))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraSortSequence = New System.Windows.Forms.GroupBox
        Me._optSortBy_0 = New System.Windows.Forms.RadioButton
        Me._optSortBy_1 = New System.Windows.Forms.RadioButton
        Me.chkSortByTaxPeriod = New System.Windows.Forms.CheckBox
        Me.chkTreeViewDisplayOrder = New System.Windows.Forms.CheckBox
        Me.cboCompany = New System.Windows.Forms.ComboBox
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.chkExpandTree = New System.Windows.Forms.CheckBox
        Me.chkIncludeLeavers = New System.Windows.Forms.CheckBox
        Me.cboLevel3 = New System.Windows.Forms.ComboBox
        Me.cboLevel2 = New System.Windows.Forms.ComboBox
        Me.cboLevel1 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me._lblFormLabel_1 = New System.Windows.Forms.Label
        Me._lblFormLabel_2 = New System.Windows.Forms.Label
        Me._lblFormLabel_0 = New System.Windows.Forms.Label
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.optSortBy = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.fraTreeViewOptions = New System.Windows.Forms.GroupBox
        Me.fraRTIIOptions = New System.Windows.Forms.GroupBox
        Me.fraRTIAfterP32Print = New System.Windows.Forms.GroupBox
        Me.optRTIP32SubmitFPSXML = New System.Windows.Forms.RadioButton
        Me.optRTIP32CreateFPSXML = New System.Windows.Forms.RadioButton
        Me.optRTIP32TakeNoAction = New System.Windows.Forms.RadioButton
        Me.fraRTIPayslip = New System.Windows.Forms.GroupBox
        Me.optRTISubmitFPSXML = New System.Windows.Forms.RadioButton
        Me.optRTICreateFPSXML = New System.Windows.Forms.RadioButton
        Me.optRTITakeNoAction = New System.Windows.Forms.RadioButton
        Me.chkHideXmlMsg = New System.Windows.Forms.CheckBox
        Me.chkUserInterfaceOff = New System.Windows.Forms.CheckBox
        Me.fraTALMEVIKComms = New System.Windows.Forms.GroupBox
        Me.chkHideBulletins = New System.Windows.Forms.CheckBox
        Me.cmdSetAllRTIOptions = New System.Windows.Forms.Button
        Me.cmdSetTreeViewOptions = New System.Windows.Forms.Button
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.chkLastScreenSize = New System.Windows.Forms.CheckBox
        Me.chkLastCompany = New System.Windows.Forms.CheckBox
        Me.chkLastEmployee = New System.Windows.Forms.CheckBox
        Me.chkDisableQuerySub = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkEnableArchive = New System.Windows.Forms.CheckBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.chkShowReportMaximized = New System.Windows.Forms.CheckBox
        Me.txtReportZoom = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.fraSortSequence.SuspendLayout()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optSortBy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraTreeViewOptions.SuspendLayout()
        Me.fraRTIIOptions.SuspendLayout()
        Me.fraRTIAfterP32Print.SuspendLayout()
        Me.fraRTIPayslip.SuspendLayout()
        Me.fraTALMEVIKComms.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraSortSequence
        '
        Me.fraSortSequence.BackColor = System.Drawing.SystemColors.Control
        Me.fraSortSequence.Controls.Add(Me._optSortBy_0)
        Me.fraSortSequence.Controls.Add(Me._optSortBy_1)
        Me.fraSortSequence.Controls.Add(Me.chkSortByTaxPeriod)
        Me.fraSortSequence.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSortSequence.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSortSequence.Location = New System.Drawing.Point(202, 32)
        Me.fraSortSequence.Name = "fraSortSequence"
        Me.fraSortSequence.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSortSequence.Size = New System.Drawing.Size(261, 89)
        Me.fraSortSequence.TabIndex = 14
        Me.fraSortSequence.TabStop = False
        Me.fraSortSequence.Text = "Sort Sequence"
        '
        '_optSortBy_0
        '
        Me._optSortBy_0.BackColor = System.Drawing.SystemColors.Control
        Me._optSortBy_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optSortBy_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSortBy_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSortBy_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSortBy.SetIndex(Me._optSortBy_0, CType(0, Short))
        Me._optSortBy_0.Location = New System.Drawing.Point(8, 36)
        Me._optSortBy_0.Name = "_optSortBy_0"
        Me._optSortBy_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSortBy_0.Size = New System.Drawing.Size(228, 25)
        Me._optSortBy_0.TabIndex = 17
        Me._optSortBy_0.TabStop = True
        Me._optSortBy_0.Text = "Sort by Staff Number"
        Me._optSortBy_0.UseVisualStyleBackColor = False
        '
        '_optSortBy_1
        '
        Me._optSortBy_1.BackColor = System.Drawing.SystemColors.Control
        Me._optSortBy_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optSortBy_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSortBy_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSortBy_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSortBy.SetIndex(Me._optSortBy_1, CType(1, Short))
        Me._optSortBy_1.Location = New System.Drawing.Point(8, 60)
        Me._optSortBy_1.Name = "_optSortBy_1"
        Me._optSortBy_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSortBy_1.Size = New System.Drawing.Size(228, 25)
        Me._optSortBy_1.TabIndex = 16
        Me._optSortBy_1.TabStop = True
        Me._optSortBy_1.Text = "Sort by Staff Name"
        Me._optSortBy_1.UseVisualStyleBackColor = False
        '
        'chkSortByTaxPeriod
        '
        Me.chkSortByTaxPeriod.BackColor = System.Drawing.SystemColors.Control
        Me.chkSortByTaxPeriod.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSortByTaxPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSortByTaxPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSortByTaxPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSortByTaxPeriod.Location = New System.Drawing.Point(8, 20)
        Me.chkSortByTaxPeriod.Name = "chkSortByTaxPeriod"
        Me.chkSortByTaxPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSortByTaxPeriod.Size = New System.Drawing.Size(228, 16)
        Me.chkSortByTaxPeriod.TabIndex = 15
        Me.chkSortByTaxPeriod.Text = "Sort by Current Tax Period"
        Me.chkSortByTaxPeriod.UseVisualStyleBackColor = False
        '
        'chkTreeViewDisplayOrder
        '
        Me.chkTreeViewDisplayOrder.BackColor = System.Drawing.SystemColors.Control
        Me.chkTreeViewDisplayOrder.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTreeViewDisplayOrder.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTreeViewDisplayOrder.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTreeViewDisplayOrder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTreeViewDisplayOrder.Location = New System.Drawing.Point(210, 176)
        Me.chkTreeViewDisplayOrder.Name = "chkTreeViewDisplayOrder"
        Me.chkTreeViewDisplayOrder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTreeViewDisplayOrder.Size = New System.Drawing.Size(228, 25)
        Me.chkTreeViewDisplayOrder.TabIndex = 12
        Me.chkTreeViewDisplayOrder.Text = "Display Staff No first in TreeView"
        Me.chkTreeViewDisplayOrder.UseVisualStyleBackColor = False
        '
        'cboCompany
        '
        Me.cboCompany.BackColor = System.Drawing.SystemColors.Window
        Me.cboCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCompany.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCompany.Location = New System.Drawing.Point(16, 32)
        Me.cboCompany.Name = "cboCompany"
        Me.cboCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCompany.Size = New System.Drawing.Size(261, 22)
        Me.cboCompany.TabIndex = 0
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(476, 497)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(60, 42)
        Me.cmdSave.TabIndex = 7
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(410, 497)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(60, 42)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'chkExpandTree
        '
        Me.chkExpandTree.BackColor = System.Drawing.SystemColors.Control
        Me.chkExpandTree.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkExpandTree.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkExpandTree.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExpandTree.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExpandTree.Location = New System.Drawing.Point(210, 152)
        Me.chkExpandTree.Name = "chkExpandTree"
        Me.chkExpandTree.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkExpandTree.Size = New System.Drawing.Size(228, 25)
        Me.chkExpandTree.TabIndex = 5
        Me.chkExpandTree.Text = "Always Expand Display Tree"
        Me.chkExpandTree.UseVisualStyleBackColor = False
        '
        'chkIncludeLeavers
        '
        Me.chkIncludeLeavers.BackColor = System.Drawing.SystemColors.Control
        Me.chkIncludeLeavers.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIncludeLeavers.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIncludeLeavers.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncludeLeavers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIncludeLeavers.Location = New System.Drawing.Point(210, 128)
        Me.chkIncludeLeavers.Name = "chkIncludeLeavers"
        Me.chkIncludeLeavers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIncludeLeavers.Size = New System.Drawing.Size(228, 25)
        Me.chkIncludeLeavers.TabIndex = 4
        Me.chkIncludeLeavers.Text = "Include Leavers"
        Me.chkIncludeLeavers.UseVisualStyleBackColor = False
        '
        'cboLevel3
        '
        Me.cboLevel3.BackColor = System.Drawing.SystemColors.Window
        Me.cboLevel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLevel3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLevel3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLevel3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLevel3.Location = New System.Drawing.Point(31, 152)
        Me.cboLevel3.Name = "cboLevel3"
        Me.cboLevel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLevel3.Size = New System.Drawing.Size(121, 22)
        Me.cboLevel3.TabIndex = 3
        '
        'cboLevel2
        '
        Me.cboLevel2.BackColor = System.Drawing.SystemColors.Window
        Me.cboLevel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLevel2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLevel2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLevel2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLevel2.Location = New System.Drawing.Point(31, 104)
        Me.cboLevel2.Name = "cboLevel2"
        Me.cboLevel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLevel2.Size = New System.Drawing.Size(121, 22)
        Me.cboLevel2.TabIndex = 2
        '
        'cboLevel1
        '
        Me.cboLevel1.BackColor = System.Drawing.SystemColors.Window
        Me.cboLevel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLevel1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLevel1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLevel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLevel1.Items.AddRange(New Object() {"(None)", "Division", "Department", "Location"})
        Me.cboLevel1.Location = New System.Drawing.Point(31, 52)
        Me.cboLevel1.Name = "cboLevel1"
        Me.cboLevel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLevel1.Size = New System.Drawing.Size(121, 22)
        Me.cboLevel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(95, 17)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Select Company:"
        '
        '_lblFormLabel_1
        '
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
        Me._lblFormLabel_1.Location = New System.Drawing.Point(31, 132)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(121, 17)
        Me._lblFormLabel_1.TabIndex = 10
        Me._lblFormLabel_1.Text = "LEVEL THREE"
        '
        '_lblFormLabel_2
        '
        Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
        Me._lblFormLabel_2.Location = New System.Drawing.Point(31, 84)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(81, 17)
        Me._lblFormLabel_2.TabIndex = 9
        Me._lblFormLabel_2.Text = "LEVEL TWO"
        '
        '_lblFormLabel_0
        '
        Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
        Me._lblFormLabel_0.Location = New System.Drawing.Point(31, 36)
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.Size = New System.Drawing.Size(65, 17)
        Me._lblFormLabel_0.TabIndex = 8
        Me._lblFormLabel_0.Text = "LEVEL ONE"
        '
        'fraTreeViewOptions
        '
        Me.fraTreeViewOptions.Controls.Add(Me.cboLevel1)
        Me.fraTreeViewOptions.Controls.Add(Me._lblFormLabel_0)
        Me.fraTreeViewOptions.Controls.Add(Me._lblFormLabel_2)
        Me.fraTreeViewOptions.Controls.Add(Me._lblFormLabel_1)
        Me.fraTreeViewOptions.Controls.Add(Me.fraSortSequence)
        Me.fraTreeViewOptions.Controls.Add(Me.cboLevel2)
        Me.fraTreeViewOptions.Controls.Add(Me.chkTreeViewDisplayOrder)
        Me.fraTreeViewOptions.Controls.Add(Me.cboLevel3)
        Me.fraTreeViewOptions.Controls.Add(Me.chkIncludeLeavers)
        Me.fraTreeViewOptions.Controls.Add(Me.chkExpandTree)
        Me.fraTreeViewOptions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTreeViewOptions.ForeColor = System.Drawing.Color.Black
        Me.fraTreeViewOptions.Location = New System.Drawing.Point(19, 60)
        Me.fraTreeViewOptions.Name = "fraTreeViewOptions"
        Me.fraTreeViewOptions.Size = New System.Drawing.Size(517, 207)
        Me.fraTreeViewOptions.TabIndex = 17
        Me.fraTreeViewOptions.TabStop = False
        Me.fraTreeViewOptions.Text = "Tree View Options"
        '
        'fraRTIIOptions
        '
        Me.fraRTIIOptions.Controls.Add(Me.fraRTIAfterP32Print)
        Me.fraRTIIOptions.Controls.Add(Me.fraRTIPayslip)
        Me.fraRTIIOptions.Controls.Add(Me.chkHideXmlMsg)
        Me.fraRTIIOptions.Controls.Add(Me.chkUserInterfaceOff)
        Me.fraRTIIOptions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraRTIIOptions.ForeColor = System.Drawing.Color.Black
        Me.fraRTIIOptions.Location = New System.Drawing.Point(17, 281)
        Me.fraRTIIOptions.Name = "fraRTIIOptions"
        Me.fraRTIIOptions.Size = New System.Drawing.Size(519, 140)
        Me.fraRTIIOptions.TabIndex = 18
        Me.fraRTIIOptions.TabStop = False
        Me.fraRTIIOptions.Text = "RTI Options"
        '
        'fraRTIAfterP32Print
        '
        Me.fraRTIAfterP32Print.Controls.Add(Me.optRTIP32SubmitFPSXML)
        Me.fraRTIAfterP32Print.Controls.Add(Me.optRTIP32CreateFPSXML)
        Me.fraRTIAfterP32Print.Controls.Add(Me.optRTIP32TakeNoAction)
        Me.fraRTIAfterP32Print.ForeColor = System.Drawing.Color.Black
        Me.fraRTIAfterP32Print.Location = New System.Drawing.Point(373, 19)
        Me.fraRTIAfterP32Print.Name = "fraRTIAfterP32Print"
        Me.fraRTIAfterP32Print.Size = New System.Drawing.Size(128, 109)
        Me.fraRTIAfterP32Print.TabIndex = 20
        Me.fraRTIAfterP32Print.TabStop = False
        Me.fraRTIAfterP32Print.Text = "RTI after P32 print"
        '
        'optRTIP32SubmitFPSXML
        '
        Me.optRTIP32SubmitFPSXML.AutoSize = True
        Me.optRTIP32SubmitFPSXML.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRTIP32SubmitFPSXML.Location = New System.Drawing.Point(14, 74)
        Me.optRTIP32SubmitFPSXML.Name = "optRTIP32SubmitFPSXML"
        Me.optRTIP32SubmitFPSXML.Size = New System.Drawing.Size(103, 18)
        Me.optRTIP32SubmitFPSXML.TabIndex = 2
        Me.optRTIP32SubmitFPSXML.TabStop = True
        Me.optRTIP32SubmitFPSXML.Text = "Submit EPS XML"
        Me.optRTIP32SubmitFPSXML.UseVisualStyleBackColor = True
        '
        'optRTIP32CreateFPSXML
        '
        Me.optRTIP32CreateFPSXML.AutoSize = True
        Me.optRTIP32CreateFPSXML.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRTIP32CreateFPSXML.Location = New System.Drawing.Point(14, 50)
        Me.optRTIP32CreateFPSXML.Name = "optRTIP32CreateFPSXML"
        Me.optRTIP32CreateFPSXML.Size = New System.Drawing.Size(103, 18)
        Me.optRTIP32CreateFPSXML.TabIndex = 1
        Me.optRTIP32CreateFPSXML.TabStop = True
        Me.optRTIP32CreateFPSXML.Text = "Create EPS XML"
        Me.optRTIP32CreateFPSXML.UseVisualStyleBackColor = True
        '
        'optRTIP32TakeNoAction
        '
        Me.optRTIP32TakeNoAction.AutoSize = True
        Me.optRTIP32TakeNoAction.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRTIP32TakeNoAction.Location = New System.Drawing.Point(14, 26)
        Me.optRTIP32TakeNoAction.Name = "optRTIP32TakeNoAction"
        Me.optRTIP32TakeNoAction.Size = New System.Drawing.Size(98, 18)
        Me.optRTIP32TakeNoAction.TabIndex = 0
        Me.optRTIP32TakeNoAction.TabStop = True
        Me.optRTIP32TakeNoAction.Text = "Take No Action"
        Me.optRTIP32TakeNoAction.UseVisualStyleBackColor = True
        '
        'fraRTIPayslip
        '
        Me.fraRTIPayslip.Controls.Add(Me.optRTISubmitFPSXML)
        Me.fraRTIPayslip.Controls.Add(Me.optRTICreateFPSXML)
        Me.fraRTIPayslip.Controls.Add(Me.optRTITakeNoAction)
        Me.fraRTIPayslip.ForeColor = System.Drawing.Color.Black
        Me.fraRTIPayslip.Location = New System.Drawing.Point(240, 19)
        Me.fraRTIPayslip.Name = "fraRTIPayslip"
        Me.fraRTIPayslip.Size = New System.Drawing.Size(127, 109)
        Me.fraRTIPayslip.TabIndex = 19
        Me.fraRTIPayslip.TabStop = False
        Me.fraRTIPayslip.Text = "RTI after payslip"
        '
        'optRTISubmitFPSXML
        '
        Me.optRTISubmitFPSXML.AutoSize = True
        Me.optRTISubmitFPSXML.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRTISubmitFPSXML.Location = New System.Drawing.Point(14, 74)
        Me.optRTISubmitFPSXML.Name = "optRTISubmitFPSXML"
        Me.optRTISubmitFPSXML.Size = New System.Drawing.Size(103, 18)
        Me.optRTISubmitFPSXML.TabIndex = 2
        Me.optRTISubmitFPSXML.TabStop = True
        Me.optRTISubmitFPSXML.Text = "Submit FPS XML"
        Me.optRTISubmitFPSXML.UseVisualStyleBackColor = True
        '
        'optRTICreateFPSXML
        '
        Me.optRTICreateFPSXML.AutoSize = True
        Me.optRTICreateFPSXML.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRTICreateFPSXML.Location = New System.Drawing.Point(14, 50)
        Me.optRTICreateFPSXML.Name = "optRTICreateFPSXML"
        Me.optRTICreateFPSXML.Size = New System.Drawing.Size(103, 18)
        Me.optRTICreateFPSXML.TabIndex = 1
        Me.optRTICreateFPSXML.TabStop = True
        Me.optRTICreateFPSXML.Text = "Create FPS XML"
        Me.optRTICreateFPSXML.UseVisualStyleBackColor = True
        '
        'optRTITakeNoAction
        '
        Me.optRTITakeNoAction.AutoSize = True
        Me.optRTITakeNoAction.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRTITakeNoAction.Location = New System.Drawing.Point(14, 26)
        Me.optRTITakeNoAction.Name = "optRTITakeNoAction"
        Me.optRTITakeNoAction.Size = New System.Drawing.Size(98, 18)
        Me.optRTITakeNoAction.TabIndex = 0
        Me.optRTITakeNoAction.TabStop = True
        Me.optRTITakeNoAction.Text = "Take No Action"
        Me.optRTITakeNoAction.UseVisualStyleBackColor = True
        '
        'chkHideXmlMsg
        '
        Me.chkHideXmlMsg.BackColor = System.Drawing.SystemColors.Control
        Me.chkHideXmlMsg.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkHideXmlMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHideXmlMsg.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHideXmlMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHideXmlMsg.Location = New System.Drawing.Point(6, 42)
        Me.chkHideXmlMsg.Name = "chkHideXmlMsg"
        Me.chkHideXmlMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHideXmlMsg.Size = New System.Drawing.Size(212, 17)
        Me.chkHideXmlMsg.TabIndex = 18
        Me.chkHideXmlMsg.Text = "Hide ""View XML Messages"""
        Me.chkHideXmlMsg.UseVisualStyleBackColor = False
        '
        'chkUserInterfaceOff
        '
        Me.chkUserInterfaceOff.BackColor = System.Drawing.SystemColors.Control
        Me.chkUserInterfaceOff.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUserInterfaceOff.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUserInterfaceOff.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUserInterfaceOff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUserInterfaceOff.Location = New System.Drawing.Point(6, 19)
        Me.chkUserInterfaceOff.Name = "chkUserInterfaceOff"
        Me.chkUserInterfaceOff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUserInterfaceOff.Size = New System.Drawing.Size(212, 17)
        Me.chkUserInterfaceOff.TabIndex = 17
        Me.chkUserInterfaceOff.Text = "Disable RTI Submission User Interface"
        Me.chkUserInterfaceOff.UseVisualStyleBackColor = False
        '
        'fraTALMEVIKComms
        '
        Me.fraTALMEVIKComms.Controls.Add(Me.chkHideBulletins)
        Me.fraTALMEVIKComms.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTALMEVIKComms.ForeColor = System.Drawing.Color.Black
        Me.fraTALMEVIKComms.Location = New System.Drawing.Point(16, 427)
        Me.fraTALMEVIKComms.Name = "fraTALMEVIKComms"
        Me.fraTALMEVIKComms.Size = New System.Drawing.Size(520, 47)
        Me.fraTALMEVIKComms.TabIndex = 19
        Me.fraTALMEVIKComms.TabStop = False
        Me.fraTALMEVIKComms.Text = "TALMEVIK Communications"
        '
        'chkHideBulletins
        '
        Me.chkHideBulletins.BackColor = System.Drawing.SystemColors.Control
        Me.chkHideBulletins.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkHideBulletins.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHideBulletins.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHideBulletins.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHideBulletins.Location = New System.Drawing.Point(8, 19)
        Me.chkHideBulletins.Name = "chkHideBulletins"
        Me.chkHideBulletins.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHideBulletins.Size = New System.Drawing.Size(211, 17)
        Me.chkHideBulletins.TabIndex = 14
        Me.chkHideBulletins.Text = "Hide Bulletin Messages"
        Me.chkHideBulletins.UseVisualStyleBackColor = False
        '
        'cmdSetAllRTIOptions
        '
        Me.cmdSetAllRTIOptions.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSetAllRTIOptions.ForeColor = System.Drawing.Color.Black
        Me.cmdSetAllRTIOptions.Location = New System.Drawing.Point(12, 497)
        Me.cmdSetAllRTIOptions.Name = "cmdSetAllRTIOptions"
        Me.cmdSetAllRTIOptions.Size = New System.Drawing.Size(193, 42)
        Me.cmdSetAllRTIOptions.TabIndex = 20
        Me.cmdSetAllRTIOptions.Text = "Set all companies RTI options"
        Me.cmdSetAllRTIOptions.UseVisualStyleBackColor = False
        '
        'cmdSetTreeViewOptions
        '
        Me.cmdSetTreeViewOptions.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSetTreeViewOptions.ForeColor = System.Drawing.Color.Black
        Me.cmdSetTreeViewOptions.Location = New System.Drawing.Point(211, 497)
        Me.cmdSetTreeViewOptions.Name = "cmdSetTreeViewOptions"
        Me.cmdSetTreeViewOptions.Size = New System.Drawing.Size(193, 42)
        Me.cmdSetTreeViewOptions.TabIndex = 21
        Me.cmdSetTreeViewOptions.Text = "Set all companies Tree View options"
        Me.cmdSetTreeViewOptions.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkLastScreenSize)
        Me.Frame2.Controls.Add(Me.chkLastCompany)
        Me.Frame2.Controls.Add(Me.chkLastEmployee)
        Me.Frame2.Controls.Add(Me.chkDisableQuerySub)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(542, 60)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(239, 137)
        Me.Frame2.TabIndex = 22
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "On launch"
        '
        'chkLastScreenSize
        '
        Me.chkLastScreenSize.BackColor = System.Drawing.SystemColors.Control
        Me.chkLastScreenSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLastScreenSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLastScreenSize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLastScreenSize.Location = New System.Drawing.Point(15, 24)
        Me.chkLastScreenSize.Name = "chkLastScreenSize"
        Me.chkLastScreenSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLastScreenSize.Size = New System.Drawing.Size(204, 17)
        Me.chkLastScreenSize.TabIndex = 7
        Me.chkLastScreenSize.Text = "Restore Last Screen Size"
        Me.chkLastScreenSize.UseVisualStyleBackColor = False
        '
        'chkLastCompany
        '
        Me.chkLastCompany.BackColor = System.Drawing.SystemColors.Control
        Me.chkLastCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLastCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLastCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLastCompany.Location = New System.Drawing.Point(15, 51)
        Me.chkLastCompany.Name = "chkLastCompany"
        Me.chkLastCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLastCompany.Size = New System.Drawing.Size(204, 17)
        Me.chkLastCompany.TabIndex = 6
        Me.chkLastCompany.Text = "Restore Last Company Used"
        Me.chkLastCompany.UseVisualStyleBackColor = False
        '
        'chkLastEmployee
        '
        Me.chkLastEmployee.BackColor = System.Drawing.SystemColors.Control
        Me.chkLastEmployee.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLastEmployee.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLastEmployee.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLastEmployee.Location = New System.Drawing.Point(15, 78)
        Me.chkLastEmployee.Name = "chkLastEmployee"
        Me.chkLastEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLastEmployee.Size = New System.Drawing.Size(204, 17)
        Me.chkLastEmployee.TabIndex = 5
        Me.chkLastEmployee.Text = "Restore Last Employee Used"
        Me.chkLastEmployee.UseVisualStyleBackColor = False
        '
        'chkDisableQuerySub
        '
        Me.chkDisableQuerySub.BackColor = System.Drawing.SystemColors.Control
        Me.chkDisableQuerySub.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDisableQuerySub.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDisableQuerySub.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDisableQuerySub.Location = New System.Drawing.Point(15, 104)
        Me.chkDisableQuerySub.Name = "chkDisableQuerySub"
        Me.chkDisableQuerySub.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDisableQuerySub.Size = New System.Drawing.Size(218, 22)
        Me.chkDisableQuerySub.TabIndex = 4
        Me.chkDisableQuerySub.Text = "Disable Query Submission On Launch"
        Me.chkDisableQuerySub.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.chkEnableArchive)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(542, 209)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(239, 58)
        Me.GroupBox1.TabIndex = 35
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "On exit"
        '
        'chkEnableArchive
        '
        Me.chkEnableArchive.BackColor = System.Drawing.SystemColors.Control
        Me.chkEnableArchive.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEnableArchive.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableArchive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableArchive.Location = New System.Drawing.Point(15, 35)
        Me.chkEnableArchive.Name = "chkEnableArchive"
        Me.chkEnableArchive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEnableArchive.Size = New System.Drawing.Size(204, 17)
        Me.chkEnableArchive.TabIndex = 8
        Me.chkEnableArchive.Text = "Enable Archive Prompt On Exit"
        Me.chkEnableArchive.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.chkShowReportMaximized)
        Me.Frame1.Controls.Add(Me.txtReportZoom)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(542, 285)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(239, 83)
        Me.Frame1.TabIndex = 22
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Reports"
        '
        'chkShowReportMaximized
        '
        Me.chkShowReportMaximized.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowReportMaximized.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowReportMaximized.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowReportMaximized.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowReportMaximized.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowReportMaximized.Location = New System.Drawing.Point(15, 19)
        Me.chkShowReportMaximized.Name = "chkShowReportMaximized"
        Me.chkShowReportMaximized.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowReportMaximized.Size = New System.Drawing.Size(182, 21)
        Me.chkShowReportMaximized.TabIndex = 1364
        Me.chkShowReportMaximized.Text = "Show Reports Maximized"
        Me.chkShowReportMaximized.UseVisualStyleBackColor = False
        '
        'txtReportZoom
        '
        Me.txtReportZoom.AcceptsReturn = True
        Me.txtReportZoom.BackColor = System.Drawing.SystemColors.Window
        Me.txtReportZoom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReportZoom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportZoom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReportZoom.Location = New System.Drawing.Point(163, 48)
        Me.txtReportZoom.MaxLength = 3
        Me.txtReportZoom.Name = "txtReportZoom"
        Me.txtReportZoom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReportZoom.Size = New System.Drawing.Size(39, 20)
        Me.txtReportZoom.TabIndex = 10
        Me.txtReportZoom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(17, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(121, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Report Zoom %"
        '
        'frmDisplayPreferences
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(936, 552)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.cmdSetTreeViewOptions)
        Me.Controls.Add(Me.cmdSetAllRTIOptions)
        Me.Controls.Add(Me.fraTALMEVIKComms)
        Me.Controls.Add(Me.fraRTIIOptions)
        Me.Controls.Add(Me.fraTreeViewOptions)
        Me.Controls.Add(Me.cboCompany)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(236, 182)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDisplayPreferences"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "User Options"
        Me.fraSortSequence.ResumeLayout(False)
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optSortBy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraTreeViewOptions.ResumeLayout(False)
        Me.fraRTIIOptions.ResumeLayout(False)
        Me.fraRTIAfterP32Print.ResumeLayout(False)
        Me.fraRTIAfterP32Print.PerformLayout()
        Me.fraRTIPayslip.ResumeLayout(False)
        Me.fraRTIPayslip.PerformLayout()
        Me.fraTALMEVIKComms.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fraTreeViewOptions As System.Windows.Forms.GroupBox
    Friend WithEvents fraRTIIOptions As System.Windows.Forms.GroupBox
    Public WithEvents chkUserInterfaceOff As System.Windows.Forms.CheckBox
    Friend WithEvents fraRTIPayslip As System.Windows.Forms.GroupBox
    Public WithEvents chkHideXmlMsg As System.Windows.Forms.CheckBox
    Friend WithEvents fraTALMEVIKComms As System.Windows.Forms.GroupBox
    Public WithEvents chkHideBulletins As System.Windows.Forms.CheckBox
    Friend WithEvents optRTISubmitFPSXML As System.Windows.Forms.RadioButton
    Friend WithEvents optRTICreateFPSXML As System.Windows.Forms.RadioButton
    Friend WithEvents optRTITakeNoAction As System.Windows.Forms.RadioButton
    Friend WithEvents cmdSetAllRTIOptions As System.Windows.Forms.Button
    Friend WithEvents cmdSetTreeViewOptions As System.Windows.Forms.Button
    Friend WithEvents fraRTIAfterP32Print As System.Windows.Forms.GroupBox
    Friend WithEvents optRTIP32SubmitFPSXML As System.Windows.Forms.RadioButton
    Friend WithEvents optRTIP32CreateFPSXML As System.Windows.Forms.RadioButton
    Friend WithEvents optRTIP32TakeNoAction As System.Windows.Forms.RadioButton
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents chkLastScreenSize As System.Windows.Forms.CheckBox
    Public WithEvents chkLastCompany As System.Windows.Forms.CheckBox
    Public WithEvents chkLastEmployee As System.Windows.Forms.CheckBox
    Public WithEvents chkDisableQuerySub As System.Windows.Forms.CheckBox
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents chkEnableArchive As System.Windows.Forms.CheckBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents chkShowReportMaximized As System.Windows.Forms.CheckBox
    Public WithEvents txtReportZoom As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
#End Region
End Class
