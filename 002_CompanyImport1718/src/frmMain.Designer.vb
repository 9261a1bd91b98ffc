<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
    Public WithEvents lblCompanySelectionQty As System.Windows.Forms.Label
    Public WithEvents lblCompanyQty As System.Windows.Forms.Label
    Public WithEvents lblCompanyCount As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_10 As System.Windows.Forms.Label
    Public WithEvents lblCounterHeading As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_16 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_15 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_14 As System.Windows.Forms.Label
    Public WithEvents lblEmployeeQty As System.Windows.Forms.Label
    Public WithEvents lblEmployeeCount As System.Windows.Forms.Label
    Public WithEvents fraSourceData As System.Windows.Forms.GroupBox
    Public WithEvents lblMigrationType As System.Windows.Forms.Label
    Public WithEvents fraPreferences As System.Windows.Forms.GroupBox
    Public WithEvents cmdPrepare As System.Windows.Forms.Button
    Public WithEvents prgMigration As System.Windows.Forms.ProgressBar
    Public WithEvents _lblFormLabel_5 As System.Windows.Forms.Label
    Public WithEvents lblCurrentActivity As System.Windows.Forms.Label
    Public WithEvents lblElapsedTime As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_8 As System.Windows.Forms.Label
    Public WithEvents lblEndTime As System.Windows.Forms.Label
    Public WithEvents lblStartTime As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_7 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_6 As System.Windows.Forms.Label
    Public WithEvents lblProgress As System.Windows.Forms.Label
    Public WithEvents lblCurrentTask As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_4 As System.Windows.Forms.Label
    Public WithEvents fraMigration As System.Windows.Forms.GroupBox
    Public WithEvents lstCompanies As System.Windows.Forms.ListBox
    Public WithEvents fraCompanies As System.Windows.Forms.GroupBox
    Public WithEvents _cmdView_0 As System.Windows.Forms.Button
    Public WithEvents _cmdView_1 As System.Windows.Forms.Button
    Public WithEvents txtTargetFolder As System.Windows.Forms.TextBox
    Public WithEvents txtSourceFolder As System.Windows.Forms.TextBox
    Public WithEvents _cmdBrowse_1 As System.Windows.Forms.Button
    Public WithEvents _cmdBrowse_0 As System.Windows.Forms.Button
    Public WithEvents _lblFormLabel_12 As System.Windows.Forms.Label
    Public WithEvents lblProblemsFile As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_11 As System.Windows.Forms.Label
    Public WithEvents lblLogFile As System.Windows.Forms.Label
    Public WithEvents lblTargetFiles As System.Windows.Forms.Label
    Public WithEvents lblSourceFiles As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
    Public WithEvents fraSourceAndTarget As System.Windows.Forms.GroupBox
    Public WithEvents cmdMigrate As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdBrowse As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents cmdView As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents chkP45CheckUsePreBudgetTaxRates As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblCompanySelectionQty = New System.Windows.Forms.Label()
        Me.lblCompanyQty = New System.Windows.Forms.Label()
        Me.lblCompanyCount = New System.Windows.Forms.Label()
        Me.lblEmployeeQty = New System.Windows.Forms.Label()
        Me.lblEmployeeCount = New System.Windows.Forms.Label()
        Me.lblMigrationType = New System.Windows.Forms.Label()
        Me.cmdPrepare = New System.Windows.Forms.Button()
        Me.lblCurrentActivity = New System.Windows.Forms.Label()
        Me.lblElapsedTime = New System.Windows.Forms.Label()
        Me.lblEndTime = New System.Windows.Forms.Label()
        Me.lblStartTime = New System.Windows.Forms.Label()
        Me.lblCurrentTask = New System.Windows.Forms.Label()
        Me.fraCompanies = New System.Windows.Forms.GroupBox()
        Me.lstCompanies = New System.Windows.Forms.ListBox()
        Me._cmdView_1 = New System.Windows.Forms.Button()
        Me.txtTargetFolder = New System.Windows.Forms.TextBox()
        Me.txtSourceFolder = New System.Windows.Forms.TextBox()
        Me._cmdBrowse_1 = New System.Windows.Forms.Button()
        Me._cmdBrowse_0 = New System.Windows.Forms.Button()
        Me.lblProblemsFile = New System.Windows.Forms.Label()
        Me.lblLogFile = New System.Windows.Forms.Label()
        Me.lblTargetFiles = New System.Windows.Forms.Label()
        Me.lblSourceFiles = New System.Windows.Forms.Label()
        Me.cmdMigrate = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.fraSourceData = New System.Windows.Forms.GroupBox()
        Me._lblFormLabel_10 = New System.Windows.Forms.Label()
        Me.lblCounterHeading = New System.Windows.Forms.Label()
        Me._lblFormLabel_16 = New System.Windows.Forms.Label()
        Me._lblFormLabel_15 = New System.Windows.Forms.Label()
        Me._lblFormLabel_14 = New System.Windows.Forms.Label()
        Me.fraPreferences = New System.Windows.Forms.GroupBox()
        Me.fraMigration = New System.Windows.Forms.GroupBox()
        Me.prgMigration = New System.Windows.Forms.ProgressBar()
        Me._lblFormLabel_5 = New System.Windows.Forms.Label()
        Me._lblFormLabel_8 = New System.Windows.Forms.Label()
        Me._lblFormLabel_7 = New System.Windows.Forms.Label()
        Me._lblFormLabel_6 = New System.Windows.Forms.Label()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me._lblFormLabel_4 = New System.Windows.Forms.Label()
        Me.fraSourceAndTarget = New System.Windows.Forms.GroupBox()
        Me._cmdView_0 = New System.Windows.Forms.Button()
        Me._lblFormLabel_12 = New System.Windows.Forms.Label()
        Me._lblFormLabel_11 = New System.Windows.Forms.Label()
        Me._lblFormLabel_3 = New System.Windows.Forms.Label()
        Me._lblFormLabel_2 = New System.Windows.Forms.Label()
        Me._lblFormLabel_1 = New System.Windows.Forms.Label()
        Me._lblFormLabel_0 = New System.Windows.Forms.Label()
        Me.cmdBrowse = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdView = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.chkP45CheckUsePreBudgetTaxRates = New System.Windows.Forms.CheckBox()
        Me.fraCompanies.SuspendLayout()
        Me.fraSourceData.SuspendLayout()
        Me.fraPreferences.SuspendLayout()
        Me.fraMigration.SuspendLayout()
        Me.fraSourceAndTarget.SuspendLayout()
        CType(Me.cmdBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCompanySelectionQty
        '
        Me.lblCompanySelectionQty.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompanySelectionQty.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCompanySelectionQty.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompanySelectionQty.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanySelectionQty.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompanySelectionQty.Location = New System.Drawing.Point(200, 36)
        Me.lblCompanySelectionQty.Name = "lblCompanySelectionQty"
        Me.lblCompanySelectionQty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompanySelectionQty.Size = New System.Drawing.Size(57, 21)
        Me.lblCompanySelectionQty.TabIndex = 47
        Me.lblCompanySelectionQty.Text = "(Set at runtime)"
        Me.lblCompanySelectionQty.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblCompanySelectionQty, "The total number of Company records available for migration")
        '
        'lblCompanyQty
        '
        Me.lblCompanyQty.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompanyQty.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCompanyQty.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompanyQty.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyQty.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompanyQty.Location = New System.Drawing.Point(88, 36)
        Me.lblCompanyQty.Name = "lblCompanyQty"
        Me.lblCompanyQty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompanyQty.Size = New System.Drawing.Size(57, 21)
        Me.lblCompanyQty.TabIndex = 39
        Me.lblCompanyQty.Text = "(Set at runtime)"
        Me.lblCompanyQty.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblCompanyQty, "The total number of Company records available for migration")
        '
        'lblCompanyCount
        '
        Me.lblCompanyCount.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompanyCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCompanyCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompanyCount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyCount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompanyCount.Location = New System.Drawing.Point(312, 36)
        Me.lblCompanyCount.Name = "lblCompanyCount"
        Me.lblCompanyCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompanyCount.Size = New System.Drawing.Size(57, 21)
        Me.lblCompanyCount.TabIndex = 38
        Me.lblCompanyCount.Text = "(Set at runtime)"
        Me.lblCompanyCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblCompanyCount, "The number of Company records that have been migrated")
        '
        'lblEmployeeQty
        '
        Me.lblEmployeeQty.BackColor = System.Drawing.SystemColors.Control
        Me.lblEmployeeQty.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEmployeeQty.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEmployeeQty.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployeeQty.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEmployeeQty.Location = New System.Drawing.Point(200, 60)
        Me.lblEmployeeQty.Name = "lblEmployeeQty"
        Me.lblEmployeeQty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEmployeeQty.Size = New System.Drawing.Size(57, 21)
        Me.lblEmployeeQty.TabIndex = 43
        Me.lblEmployeeQty.Text = "(Set at runtime)"
        Me.lblEmployeeQty.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblEmployeeQty, "The total number of Employee records available for migration")
        '
        'lblEmployeeCount
        '
        Me.lblEmployeeCount.BackColor = System.Drawing.SystemColors.Control
        Me.lblEmployeeCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEmployeeCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEmployeeCount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployeeCount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEmployeeCount.Location = New System.Drawing.Point(312, 60)
        Me.lblEmployeeCount.Name = "lblEmployeeCount"
        Me.lblEmployeeCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEmployeeCount.Size = New System.Drawing.Size(57, 21)
        Me.lblEmployeeCount.TabIndex = 41
        Me.lblEmployeeCount.Text = "(Set at runtime)"
        Me.lblEmployeeCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblEmployeeCount, "The number of Employee records that have been migrated")
        '
        'lblMigrationType
        '
        Me.lblMigrationType.BackColor = System.Drawing.SystemColors.Control
        Me.lblMigrationType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMigrationType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMigrationType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMigrationType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMigrationType.Location = New System.Drawing.Point(8, 16)
        Me.lblMigrationType.Name = "lblMigrationType"
        Me.lblMigrationType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMigrationType.Size = New System.Drawing.Size(424, 89)
        Me.lblMigrationType.TabIndex = 31
        Me.lblMigrationType.Text = "(Set at runtime)"
        Me.ToolTip1.SetToolTip(Me.lblMigrationType, "Details of the database in the Target Folder, and how the data from the Source Fi" & _
                "les will be added to the Target Database")
        '
        'cmdPrepare
        '
        Me.cmdPrepare.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrepare.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrepare.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrepare.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrepare.Location = New System.Drawing.Point(514, 485)
        Me.cmdPrepare.Name = "cmdPrepare"
        Me.cmdPrepare.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrepare.Size = New System.Drawing.Size(81, 33)
        Me.cmdPrepare.TabIndex = 15
        Me.cmdPrepare.Text = "&Prepare"
        Me.ToolTip1.SetToolTip(Me.cmdPrepare, "Click to scan the Source and Target Folders, check files and display details of C" & _
                "ompanies and record quantities")
        Me.cmdPrepare.UseVisualStyleBackColor = False
        '
        'lblCurrentActivity
        '
        Me.lblCurrentActivity.BackColor = System.Drawing.SystemColors.Control
        Me.lblCurrentActivity.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCurrentActivity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurrentActivity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentActivity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCurrentActivity.Location = New System.Drawing.Point(108, 16)
        Me.lblCurrentActivity.Name = "lblCurrentActivity"
        Me.lblCurrentActivity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurrentActivity.Size = New System.Drawing.Size(145, 21)
        Me.lblCurrentActivity.TabIndex = 35
        Me.lblCurrentActivity.Text = "(Set at runtime)"
        Me.ToolTip1.SetToolTip(Me.lblCurrentActivity, "Details of the current activity")
        '
        'lblElapsedTime
        '
        Me.lblElapsedTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblElapsedTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblElapsedTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblElapsedTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElapsedTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblElapsedTime.Location = New System.Drawing.Point(375, 104)
        Me.lblElapsedTime.Name = "lblElapsedTime"
        Me.lblElapsedTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblElapsedTime.Size = New System.Drawing.Size(57, 21)
        Me.lblElapsedTime.TabIndex = 14
        Me.lblElapsedTime.Text = "(Set at runtime)"
        Me.ToolTip1.SetToolTip(Me.lblElapsedTime, "The elapsed time for the migration")
        '
        'lblEndTime
        '
        Me.lblEndTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblEndTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEndTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEndTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEndTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEndTime.Location = New System.Drawing.Point(241, 104)
        Me.lblEndTime.Name = "lblEndTime"
        Me.lblEndTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEndTime.Size = New System.Drawing.Size(57, 21)
        Me.lblEndTime.TabIndex = 13
        Me.lblEndTime.Text = "(Set at runtime)"
        Me.ToolTip1.SetToolTip(Me.lblEndTime, "The time at which migration finished")
        '
        'lblStartTime
        '
        Me.lblStartTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblStartTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStartTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStartTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStartTime.Location = New System.Drawing.Point(108, 104)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStartTime.Size = New System.Drawing.Size(57, 21)
        Me.lblStartTime.TabIndex = 12
        Me.lblStartTime.Text = "(Set at runtime)"
        Me.ToolTip1.SetToolTip(Me.lblStartTime, "The time at which migration started")
        '
        'lblCurrentTask
        '
        Me.lblCurrentTask.BackColor = System.Drawing.SystemColors.Control
        Me.lblCurrentTask.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCurrentTask.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurrentTask.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentTask.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCurrentTask.Location = New System.Drawing.Point(108, 44)
        Me.lblCurrentTask.Name = "lblCurrentTask"
        Me.lblCurrentTask.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurrentTask.Size = New System.Drawing.Size(229, 21)
        Me.lblCurrentTask.TabIndex = 10
        Me.lblCurrentTask.Text = "(Set at runtime)"
        Me.ToolTip1.SetToolTip(Me.lblCurrentTask, "Details of the current task, within current activity (as written to the log file)" & _
                "")
        '
        'fraCompanies
        '
        Me.fraCompanies.BackColor = System.Drawing.SystemColors.Control
        Me.fraCompanies.Controls.Add(Me.lstCompanies)
        Me.fraCompanies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCompanies.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCompanies.Location = New System.Drawing.Point(9, 118)
        Me.fraCompanies.Name = "fraCompanies"
        Me.fraCompanies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCompanies.Size = New System.Drawing.Size(313, 355)
        Me.fraCompanies.TabIndex = 21
        Me.fraCompanies.TabStop = False
        Me.fraCompanies.Text = "Companies"
        Me.ToolTip1.SetToolTip(Me.fraCompanies, "Displays a list of all the Companies for which payroll data will be migrated")
        '
        'lstCompanies
        '
        Me.lstCompanies.BackColor = System.Drawing.SystemColors.Window
        Me.lstCompanies.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCompanies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCompanies.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCompanies.ItemHeight = 14
        Me.lstCompanies.Location = New System.Drawing.Point(12, 20)
        Me.lstCompanies.Name = "lstCompanies"
        Me.lstCompanies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCompanies.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCompanies.Size = New System.Drawing.Size(289, 312)
        Me.lstCompanies.TabIndex = 9
        '
        '_cmdView_1
        '
        Me._cmdView_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdView_1.CausesValidation = False
        Me._cmdView_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdView_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdView_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdView.SetIndex(Me._cmdView_1, CType(1, Short))
        Me._cmdView_1.Location = New System.Drawing.Point(695, 76)
        Me._cmdView_1.Name = "_cmdView_1"
        Me._cmdView_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdView_1.Size = New System.Drawing.Size(57, 21)
        Me._cmdView_1.TabIndex = 8
        Me._cmdView_1.Text = "&View"
        Me.ToolTip1.SetToolTip(Me._cmdView_1, "Click to view the problems file (if one has been created)")
        Me._cmdView_1.UseVisualStyleBackColor = False
        '
        'txtTargetFolder
        '
        Me.txtTargetFolder.AcceptsReturn = True
        Me.txtTargetFolder.BackColor = System.Drawing.SystemColors.Window
        Me.txtTargetFolder.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTargetFolder.Enabled = False
        Me.txtTargetFolder.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTargetFolder.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTargetFolder.Location = New System.Drawing.Point(308, 44)
        Me.txtTargetFolder.MaxLength = 0
        Me.txtTargetFolder.Name = "txtTargetFolder"
        Me.txtTargetFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTargetFolder.Size = New System.Drawing.Size(381, 20)
        Me.txtTargetFolder.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtTargetFolder, "Type the name of the folder (ie directory) for the target database.")
        Me.txtTargetFolder.Visible = False
        '
        'txtSourceFolder
        '
        Me.txtSourceFolder.AcceptsReturn = True
        Me.txtSourceFolder.BackColor = System.Drawing.SystemColors.Window
        Me.txtSourceFolder.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSourceFolder.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSourceFolder.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSourceFolder.Location = New System.Drawing.Point(308, 20)
        Me.txtSourceFolder.MaxLength = 0
        Me.txtSourceFolder.Name = "txtSourceFolder"
        Me.txtSourceFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSourceFolder.Size = New System.Drawing.Size(381, 20)
        Me.txtSourceFolder.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtSourceFolder, "Type the name of the folder (ie directory) in which the source files will be foun" & _
                "d")
        '
        '_cmdBrowse_1
        '
        Me._cmdBrowse_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdBrowse_1.CausesValidation = False
        Me._cmdBrowse_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdBrowse_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdBrowse_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowse.SetIndex(Me._cmdBrowse_1, CType(1, Short))
        Me._cmdBrowse_1.Location = New System.Drawing.Point(695, 44)
        Me._cmdBrowse_1.Name = "_cmdBrowse_1"
        Me._cmdBrowse_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdBrowse_1.Size = New System.Drawing.Size(57, 21)
        Me._cmdBrowse_1.TabIndex = 5
        Me._cmdBrowse_1.Text = "&Browse"
        Me.ToolTip1.SetToolTip(Me._cmdBrowse_1, "Click to browse your computer's folders and select a Target Folder")
        Me._cmdBrowse_1.UseVisualStyleBackColor = False
        Me._cmdBrowse_1.Visible = False
        '
        '_cmdBrowse_0
        '
        Me._cmdBrowse_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdBrowse_0.CausesValidation = False
        Me._cmdBrowse_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdBrowse_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdBrowse_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowse.SetIndex(Me._cmdBrowse_0, CType(0, Short))
        Me._cmdBrowse_0.Location = New System.Drawing.Point(695, 20)
        Me._cmdBrowse_0.Name = "_cmdBrowse_0"
        Me._cmdBrowse_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdBrowse_0.Size = New System.Drawing.Size(57, 21)
        Me._cmdBrowse_0.TabIndex = 3
        Me._cmdBrowse_0.Text = "&Browse"
        Me.ToolTip1.SetToolTip(Me._cmdBrowse_0, "Click to browse your computer's folders and select a Source Folder")
        Me._cmdBrowse_0.UseVisualStyleBackColor = False
        '
        'lblProblemsFile
        '
        Me.lblProblemsFile.BackColor = System.Drawing.SystemColors.Control
        Me.lblProblemsFile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProblemsFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProblemsFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProblemsFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProblemsFile.Location = New System.Drawing.Point(91, 76)
        Me.lblProblemsFile.Name = "lblProblemsFile"
        Me.lblProblemsFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProblemsFile.Size = New System.Drawing.Size(598, 21)
        Me.lblProblemsFile.TabIndex = 7
        Me.lblProblemsFile.Text = "(Set at runtime)"
        Me.ToolTip1.SetToolTip(Me.lblProblemsFile, "The name of the problems file (if appropriate), and the folder in which it has bee" & _
                "n created")
        '
        'lblLogFile
        '
        Me.lblLogFile.BackColor = System.Drawing.SystemColors.Control
        Me.lblLogFile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLogFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLogFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogFile.Location = New System.Drawing.Point(94, 76)
        Me.lblLogFile.Name = "lblLogFile"
        Me.lblLogFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLogFile.Size = New System.Drawing.Size(595, 21)
        Me.lblLogFile.TabIndex = 6
        Me.lblLogFile.Text = "(Set at runtime)"
        Me.ToolTip1.SetToolTip(Me.lblLogFile, "The name of the log file, and the folder in which it has been created")
        Me.lblLogFile.Visible = False
        '
        'lblTargetFiles
        '
        Me.lblTargetFiles.BackColor = System.Drawing.SystemColors.Control
        Me.lblTargetFiles.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTargetFiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTargetFiles.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTargetFiles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTargetFiles.Location = New System.Drawing.Point(91, 44)
        Me.lblTargetFiles.Name = "lblTargetFiles"
        Me.lblTargetFiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTargetFiles.Size = New System.Drawing.Size(130, 21)
        Me.lblTargetFiles.TabIndex = 1
        Me.lblTargetFiles.Text = "(Set at runtime)"
        Me.ToolTip1.SetToolTip(Me.lblTargetFiles, "The type of file to which the data will be migrated")
        '
        'lblSourceFiles
        '
        Me.lblSourceFiles.BackColor = System.Drawing.SystemColors.Control
        Me.lblSourceFiles.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSourceFiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSourceFiles.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSourceFiles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSourceFiles.Location = New System.Drawing.Point(91, 19)
        Me.lblSourceFiles.Name = "lblSourceFiles"
        Me.lblSourceFiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSourceFiles.Size = New System.Drawing.Size(130, 21)
        Me.lblSourceFiles.TabIndex = 0
        Me.lblSourceFiles.Text = "(Set at runtime)"
        Me.ToolTip1.SetToolTip(Me.lblSourceFiles, "The type of file that contains the data to be migrated")
        '
        'cmdMigrate
        '
        Me.cmdMigrate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMigrate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMigrate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMigrate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMigrate.Location = New System.Drawing.Point(601, 485)
        Me.cmdMigrate.Name = "cmdMigrate"
        Me.cmdMigrate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMigrate.Size = New System.Drawing.Size(81, 33)
        Me.cmdMigrate.TabIndex = 16
        Me.cmdMigrate.Text = "&Migrate"
        Me.ToolTip1.SetToolTip(Me.cmdMigrate, "Click to migrate the information as displayed")
        Me.cmdMigrate.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.CausesValidation = False
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(688, 485)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(81, 33)
        Me.cmdClose.TabIndex = 17
        Me.cmdClose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Click to close this form and end the migration")
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'fraSourceData
        '
        Me.fraSourceData.BackColor = System.Drawing.SystemColors.Control
        Me.fraSourceData.Controls.Add(Me.lblCompanySelectionQty)
        Me.fraSourceData.Controls.Add(Me.lblCompanyQty)
        Me.fraSourceData.Controls.Add(Me.lblCompanyCount)
        Me.fraSourceData.Controls.Add(Me._lblFormLabel_10)
        Me.fraSourceData.Controls.Add(Me.lblCounterHeading)
        Me.fraSourceData.Controls.Add(Me._lblFormLabel_16)
        Me.fraSourceData.Controls.Add(Me._lblFormLabel_15)
        Me.fraSourceData.Controls.Add(Me._lblFormLabel_14)
        Me.fraSourceData.Controls.Add(Me.lblEmployeeQty)
        Me.fraSourceData.Controls.Add(Me.lblEmployeeCount)
        Me.fraSourceData.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSourceData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSourceData.Location = New System.Drawing.Point(328, 118)
        Me.fraSourceData.Name = "fraSourceData"
        Me.fraSourceData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSourceData.Size = New System.Drawing.Size(438, 93)
        Me.fraSourceData.TabIndex = 37
        Me.fraSourceData.TabStop = False
        Me.fraSourceData.Text = "Source Data"
        '
        '_lblFormLabel_10
        '
        Me._lblFormLabel_10.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_10, CType(10, Short))
        Me._lblFormLabel_10.Location = New System.Drawing.Point(12, 40)
        Me._lblFormLabel_10.Name = "_lblFormLabel_10"
        Me._lblFormLabel_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_10.Size = New System.Drawing.Size(73, 17)
        Me._lblFormLabel_10.TabIndex = 42
        Me._lblFormLabel_10.Text = "Companies:"
        Me._lblFormLabel_10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCounterHeading
        '
        Me.lblCounterHeading.BackColor = System.Drawing.SystemColors.Control
        Me.lblCounterHeading.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCounterHeading.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCounterHeading.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCounterHeading.Location = New System.Drawing.Point(296, 16)
        Me.lblCounterHeading.Name = "lblCounterHeading"
        Me.lblCounterHeading.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCounterHeading.Size = New System.Drawing.Size(73, 17)
        Me.lblCounterHeading.TabIndex = 40
        Me.lblCounterHeading.Text = "Processing:"
        Me.lblCounterHeading.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_16
        '
        Me._lblFormLabel_16.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_16, CType(16, Short))
        Me._lblFormLabel_16.Location = New System.Drawing.Point(32, 64)
        Me._lblFormLabel_16.Name = "_lblFormLabel_16"
        Me._lblFormLabel_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_16.Size = New System.Drawing.Size(77, 17)
        Me._lblFormLabel_16.TabIndex = 46
        Me._lblFormLabel_16.Text = "Employees:"
        '
        '_lblFormLabel_15
        '
        Me._lblFormLabel_15.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_15, CType(15, Short))
        Me._lblFormLabel_15.Location = New System.Drawing.Point(200, 16)
        Me._lblFormLabel_15.Name = "_lblFormLabel_15"
        Me._lblFormLabel_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_15.Size = New System.Drawing.Size(77, 17)
        Me._lblFormLabel_15.TabIndex = 45
        Me._lblFormLabel_15.Text = "Selected:"
        '
        '_lblFormLabel_14
        '
        Me._lblFormLabel_14.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_14, CType(14, Short))
        Me._lblFormLabel_14.Location = New System.Drawing.Point(88, 16)
        Me._lblFormLabel_14.Name = "_lblFormLabel_14"
        Me._lblFormLabel_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_14.Size = New System.Drawing.Size(77, 17)
        Me._lblFormLabel_14.TabIndex = 44
        Me._lblFormLabel_14.Text = "Total:"
        '
        'fraPreferences
        '
        Me.fraPreferences.BackColor = System.Drawing.SystemColors.Control
        Me.fraPreferences.Controls.Add(Me.lblMigrationType)
        Me.fraPreferences.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPreferences.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPreferences.Location = New System.Drawing.Point(328, 217)
        Me.fraPreferences.Name = "fraPreferences"
        Me.fraPreferences.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPreferences.Size = New System.Drawing.Size(438, 113)
        Me.fraPreferences.TabIndex = 30
        Me.fraPreferences.TabStop = False
        Me.fraPreferences.Text = "Target Data"
        '
        'fraMigration
        '
        Me.fraMigration.BackColor = System.Drawing.SystemColors.Control
        Me.fraMigration.Controls.Add(Me.prgMigration)
        Me.fraMigration.Controls.Add(Me._lblFormLabel_5)
        Me.fraMigration.Controls.Add(Me.lblCurrentActivity)
        Me.fraMigration.Controls.Add(Me.lblElapsedTime)
        Me.fraMigration.Controls.Add(Me._lblFormLabel_8)
        Me.fraMigration.Controls.Add(Me.lblEndTime)
        Me.fraMigration.Controls.Add(Me.lblStartTime)
        Me.fraMigration.Controls.Add(Me._lblFormLabel_7)
        Me.fraMigration.Controls.Add(Me._lblFormLabel_6)
        Me.fraMigration.Controls.Add(Me.lblProgress)
        Me.fraMigration.Controls.Add(Me.lblCurrentTask)
        Me.fraMigration.Controls.Add(Me._lblFormLabel_4)
        Me.fraMigration.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMigration.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMigration.Location = New System.Drawing.Point(328, 336)
        Me.fraMigration.Name = "fraMigration"
        Me.fraMigration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMigration.Size = New System.Drawing.Size(438, 137)
        Me.fraMigration.TabIndex = 22
        Me.fraMigration.TabStop = False
        Me.fraMigration.Text = "Migration"
        '
        'prgMigration
        '
        Me.prgMigration.Location = New System.Drawing.Point(108, 72)
        Me.prgMigration.Name = "prgMigration"
        Me.prgMigration.Size = New System.Drawing.Size(324, 25)
        Me.prgMigration.TabIndex = 11
        '
        '_lblFormLabel_5
        '
        Me._lblFormLabel_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_5, CType(5, Short))
        Me._lblFormLabel_5.Location = New System.Drawing.Point(20, 20)
        Me._lblFormLabel_5.Name = "_lblFormLabel_5"
        Me._lblFormLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_5.Size = New System.Drawing.Size(77, 17)
        Me._lblFormLabel_5.TabIndex = 36
        Me._lblFormLabel_5.Text = "Activity:"
        Me._lblFormLabel_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_8
        '
        Me._lblFormLabel_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_8, CType(8, Short))
        Me._lblFormLabel_8.Location = New System.Drawing.Point(304, 108)
        Me._lblFormLabel_8.Name = "_lblFormLabel_8"
        Me._lblFormLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_8.Size = New System.Drawing.Size(65, 17)
        Me._lblFormLabel_8.TabIndex = 29
        Me._lblFormLabel_8.Text = "Time Taken:"
        Me._lblFormLabel_8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_7
        '
        Me._lblFormLabel_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_7, CType(7, Short))
        Me._lblFormLabel_7.Location = New System.Drawing.Point(170, 108)
        Me._lblFormLabel_7.Name = "_lblFormLabel_7"
        Me._lblFormLabel_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_7.Size = New System.Drawing.Size(65, 17)
        Me._lblFormLabel_7.TabIndex = 28
        Me._lblFormLabel_7.Text = "Finished:"
        Me._lblFormLabel_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_6
        '
        Me._lblFormLabel_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_6, CType(6, Short))
        Me._lblFormLabel_6.Location = New System.Drawing.Point(4, 106)
        Me._lblFormLabel_6.Name = "_lblFormLabel_6"
        Me._lblFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_6.Size = New System.Drawing.Size(97, 19)
        Me._lblFormLabel_6.TabIndex = 27
        Me._lblFormLabel_6.Text = "Migration Started:"
        Me._lblFormLabel_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblProgress
        '
        Me.lblProgress.BackColor = System.Drawing.SystemColors.Control
        Me.lblProgress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProgress.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProgress.Location = New System.Drawing.Point(1, 74)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProgress.Size = New System.Drawing.Size(101, 23)
        Me.lblProgress.TabIndex = 26
        Me.lblProgress.Text = "Records Migrated:"
        Me.lblProgress.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_4
        '
        Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_4, CType(4, Short))
        Me._lblFormLabel_4.Location = New System.Drawing.Point(20, 48)
        Me._lblFormLabel_4.Name = "_lblFormLabel_4"
        Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_4.Size = New System.Drawing.Size(77, 17)
        Me._lblFormLabel_4.TabIndex = 25
        Me._lblFormLabel_4.Text = "Current Task:"
        Me._lblFormLabel_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fraSourceAndTarget
        '
        Me.fraSourceAndTarget.BackColor = System.Drawing.SystemColors.Control
        Me.fraSourceAndTarget.Controls.Add(Me._cmdView_0)
        Me.fraSourceAndTarget.Controls.Add(Me._cmdView_1)
        Me.fraSourceAndTarget.Controls.Add(Me.txtTargetFolder)
        Me.fraSourceAndTarget.Controls.Add(Me.txtSourceFolder)
        Me.fraSourceAndTarget.Controls.Add(Me._cmdBrowse_1)
        Me.fraSourceAndTarget.Controls.Add(Me._cmdBrowse_0)
        Me.fraSourceAndTarget.Controls.Add(Me._lblFormLabel_12)
        Me.fraSourceAndTarget.Controls.Add(Me.lblProblemsFile)
        Me.fraSourceAndTarget.Controls.Add(Me._lblFormLabel_11)
        Me.fraSourceAndTarget.Controls.Add(Me.lblLogFile)
        Me.fraSourceAndTarget.Controls.Add(Me.lblTargetFiles)
        Me.fraSourceAndTarget.Controls.Add(Me.lblSourceFiles)
        Me.fraSourceAndTarget.Controls.Add(Me._lblFormLabel_3)
        Me.fraSourceAndTarget.Controls.Add(Me._lblFormLabel_2)
        Me.fraSourceAndTarget.Controls.Add(Me._lblFormLabel_1)
        Me.fraSourceAndTarget.Controls.Add(Me._lblFormLabel_0)
        Me.fraSourceAndTarget.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSourceAndTarget.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSourceAndTarget.Location = New System.Drawing.Point(8, 0)
        Me.fraSourceAndTarget.Name = "fraSourceAndTarget"
        Me.fraSourceAndTarget.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSourceAndTarget.Size = New System.Drawing.Size(758, 111)
        Me.fraSourceAndTarget.TabIndex = 18
        Me.fraSourceAndTarget.TabStop = False
        '
        '_cmdView_0
        '
        Me._cmdView_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdView_0.CausesValidation = False
        Me._cmdView_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdView_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdView_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdView.SetIndex(Me._cmdView_0, CType(0, Short))
        Me._cmdView_0.Location = New System.Drawing.Point(695, 76)
        Me._cmdView_0.Name = "_cmdView_0"
        Me._cmdView_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdView_0.Size = New System.Drawing.Size(57, 21)
        Me._cmdView_0.TabIndex = 34
        Me._cmdView_0.Text = "View"
        Me._cmdView_0.UseVisualStyleBackColor = False
        Me._cmdView_0.Visible = False
        '
        '_lblFormLabel_12
        '
        Me._lblFormLabel_12.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_12, CType(12, Short))
        Me._lblFormLabel_12.Location = New System.Drawing.Point(4, 80)
        Me._lblFormLabel_12.Name = "_lblFormLabel_12"
        Me._lblFormLabel_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_12.Size = New System.Drawing.Size(81, 17)
        Me._lblFormLabel_12.TabIndex = 33
        Me._lblFormLabel_12.Text = "Anomalies File:"
        Me._lblFormLabel_12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_11
        '
        Me._lblFormLabel_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_11, CType(11, Short))
        Me._lblFormLabel_11.Location = New System.Drawing.Point(12, 80)
        Me._lblFormLabel_11.Name = "_lblFormLabel_11"
        Me._lblFormLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_11.Size = New System.Drawing.Size(65, 17)
        Me._lblFormLabel_11.TabIndex = 32
        Me._lblFormLabel_11.Text = "Log File:"
        Me._lblFormLabel_11.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_11.Visible = False
        '
        '_lblFormLabel_3
        '
        Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
        Me._lblFormLabel_3.Location = New System.Drawing.Point(4, 44)
        Me._lblFormLabel_3.Name = "_lblFormLabel_3"
        Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_3.Size = New System.Drawing.Size(70, 21)
        Me._lblFormLabel_3.TabIndex = 24
        Me._lblFormLabel_3.Text = "Target Files:"
        Me._lblFormLabel_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_2
        '
        Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
        Me._lblFormLabel_2.Location = New System.Drawing.Point(4, 19)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(73, 21)
        Me._lblFormLabel_2.TabIndex = 23
        Me._lblFormLabel_2.Text = "Source Files:"
        Me._lblFormLabel_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_1
        '
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
        Me._lblFormLabel_1.Location = New System.Drawing.Point(209, 45)
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.Size = New System.Drawing.Size(93, 21)
        Me._lblFormLabel_1.TabIndex = 20
        Me._lblFormLabel_1.Text = "Target Folder:"
        Me._lblFormLabel_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_1.Visible = False
        '
        '_lblFormLabel_0
        '
        Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
        Me._lblFormLabel_0.Location = New System.Drawing.Point(212, 20)
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.Size = New System.Drawing.Size(90, 21)
        Me._lblFormLabel_0.TabIndex = 19
        Me._lblFormLabel_0.Text = "Source Folder:"
        Me._lblFormLabel_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkP45CheckUsePreBudgetTaxRates
        '
        Me.chkP45CheckUsePreBudgetTaxRates.BackColor = System.Drawing.SystemColors.Control
        Me.chkP45CheckUsePreBudgetTaxRates.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkP45CheckUsePreBudgetTaxRates.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkP45CheckUsePreBudgetTaxRates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkP45CheckUsePreBudgetTaxRates.Location = New System.Drawing.Point(180, 485)
        Me.chkP45CheckUsePreBudgetTaxRates.Name = "chkP45CheckUsePreBudgetTaxRates"
        Me.chkP45CheckUsePreBudgetTaxRates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkP45CheckUsePreBudgetTaxRates.Size = New System.Drawing.Size(268, 25)
        Me.chkP45CheckUsePreBudgetTaxRates.TabIndex = 38
        Me.chkP45CheckUsePreBudgetTaxRates.Text = "Pre Budget Tax rates when checking P45 details"
        Me.chkP45CheckUsePreBudgetTaxRates.UseVisualStyleBackColor = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(775, 530)
        Me.Controls.Add(Me.chkP45CheckUsePreBudgetTaxRates)
        Me.Controls.Add(Me.fraSourceData)
        Me.Controls.Add(Me.fraPreferences)
        Me.Controls.Add(Me.cmdPrepare)
        Me.Controls.Add(Me.fraMigration)
        Me.Controls.Add(Me.fraCompanies)
        Me.Controls.Add(Me.fraSourceAndTarget)
        Me.Controls.Add(Me.cmdMigrate)
        Me.Controls.Add(Me.cmdClose)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "(Set at runtime)"
        Me.fraCompanies.ResumeLayout(False)
        Me.fraSourceData.ResumeLayout(False)
        Me.fraPreferences.ResumeLayout(False)
        Me.fraMigration.ResumeLayout(False)
        Me.fraSourceAndTarget.ResumeLayout(False)
        Me.fraSourceAndTarget.PerformLayout()
        CType(Me.cmdBrowse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
