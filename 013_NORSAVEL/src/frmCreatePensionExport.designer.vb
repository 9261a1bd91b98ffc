Partial Class frmCreatePensionExport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmdAddNewFile = New System.Windows.Forms.Button()
        Me.cmdDeleteFile = New System.Windows.Forms.Button()
        Me.cmdSaveFile = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPensionDefinitionFileName = New System.Windows.Forms.TextBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboPensionProvider = New System.Windows.Forms.ComboBox()
        Me.cmdAddPensionProvider = New System.Windows.Forms.Button()
        Me.lst = New System.Windows.Forms.ListBox()
        Me.cmdUndo = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FormatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CurrencyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DdmmyyyyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YyyymmddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YyyymmddToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.fraPreview = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.fraSelectFields = New System.Windows.Forms.GroupBox()
        Me.lblFieldLongDescripion = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.fraSQL = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtSQLTrailer = New System.Windows.Forms.TextBox()
        Me.txtSQLDetail = New System.Windows.Forms.TextBox()
        Me.txtSQLHeader = New System.Windows.Forms.TextBox()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.cmdPreview = New System.Windows.Forms.Button()
        Me.cmdView = New System.Windows.Forms.Button()
        Me.cmdCreate = New System.Windows.Forms.Button()
        Me.cmdViewSQL = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdInstructions = New System.Windows.Forms.Button()
        Me.cmdAddStandardDefinitions = New System.Windows.Forms.Button()
        Me.cboPreDefinedPension = New System.Windows.Forms.ComboBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.fraPreview.SuspendLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraSelectFields.SuspendLayout()
        Me.fraSQL.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAddNewFile
        '
        Me.cmdAddNewFile.Location = New System.Drawing.Point(437, 650)
        Me.cmdAddNewFile.Name = "cmdAddNewFile"
        Me.cmdAddNewFile.Size = New System.Drawing.Size(64, 43)
        Me.cmdAddNewFile.TabIndex = 12
        Me.cmdAddNewFile.Text = "&Add"
        Me.cmdAddNewFile.UseVisualStyleBackColor = True
        '
        'cmdDeleteFile
        '
        Me.cmdDeleteFile.Location = New System.Drawing.Point(519, 650)
        Me.cmdDeleteFile.Name = "cmdDeleteFile"
        Me.cmdDeleteFile.Size = New System.Drawing.Size(64, 43)
        Me.cmdDeleteFile.TabIndex = 13
        Me.cmdDeleteFile.Text = "&Delete"
        Me.cmdDeleteFile.UseVisualStyleBackColor = True
        '
        'cmdSaveFile
        '
        Me.cmdSaveFile.Location = New System.Drawing.Point(683, 650)
        Me.cmdSaveFile.Name = "cmdSaveFile"
        Me.cmdSaveFile.Size = New System.Drawing.Size(64, 43)
        Me.cmdSaveFile.TabIndex = 15
        Me.cmdSaveFile.Text = "&Save"
        Me.cmdSaveFile.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Pension Definitions"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(434, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Pension Definition Name"
        '
        'txtPensionDefinitionFileName
        '
        Me.txtPensionDefinitionFileName.Location = New System.Drawing.Point(437, 36)
        Me.txtPensionDefinitionFileName.Name = "txtPensionDefinitionFileName"
        Me.txtPensionDefinitionFileName.Size = New System.Drawing.Size(388, 20)
        Me.txtPensionDefinitionFileName.TabIndex = 0
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(761, 650)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(64, 43)
        Me.cmdClose.TabIndex = 16
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(434, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Pension Provider"
        '
        'cboPensionProvider
        '
        Me.cboPensionProvider.FormattingEnabled = True
        Me.cboPensionProvider.Location = New System.Drawing.Point(437, 97)
        Me.cboPensionProvider.Name = "cboPensionProvider"
        Me.cboPensionProvider.Size = New System.Drawing.Size(310, 21)
        Me.cboPensionProvider.TabIndex = 1
        '
        'cmdAddPensionProvider
        '
        Me.cmdAddPensionProvider.Location = New System.Drawing.Point(753, 97)
        Me.cmdAddPensionProvider.Name = "cmdAddPensionProvider"
        Me.cmdAddPensionProvider.Size = New System.Drawing.Size(72, 22)
        Me.cmdAddPensionProvider.TabIndex = 2
        Me.cmdAddPensionProvider.Text = "Add..."
        Me.cmdAddPensionProvider.UseVisualStyleBackColor = True
        '
        'lst
        '
        Me.lst.FormattingEnabled = True
        Me.lst.Location = New System.Drawing.Point(25, 36)
        Me.lst.Name = "lst"
        Me.lst.Size = New System.Drawing.Size(388, 82)
        Me.lst.TabIndex = 0
        '
        'cmdUndo
        '
        Me.cmdUndo.Location = New System.Drawing.Point(601, 650)
        Me.cmdUndo.Name = "cmdUndo"
        Me.cmdUndo.Size = New System.Drawing.Size(64, 43)
        Me.cmdUndo.TabIndex = 14
        Me.cmdUndo.Text = "&Undo"
        Me.cmdUndo.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView1.Location = New System.Drawing.Point(54, 31)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(741, 125)
        Me.DataGridView1.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.DataGridView1, "Click the right mouse button for options on how to Add a new row, Delete an exis" & _
                "ting row or Undo changes.")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddRowToolStripMenuItem, Me.DeleteRowToolStripMenuItem, Me.UndoRowToolStripMenuItem, Me.ToolStripMenuItem1, Me.FormatToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "F"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(141, 98)
        '
        'AddRowToolStripMenuItem
        '
        Me.AddRowToolStripMenuItem.Name = "AddRowToolStripMenuItem"
        Me.AddRowToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.AddRowToolStripMenuItem.Text = "Add Row"
        '
        'DeleteRowToolStripMenuItem
        '
        Me.DeleteRowToolStripMenuItem.Name = "DeleteRowToolStripMenuItem"
        Me.DeleteRowToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.DeleteRowToolStripMenuItem.Text = "Delete Row"
        '
        'UndoRowToolStripMenuItem
        '
        Me.UndoRowToolStripMenuItem.Name = "UndoRowToolStripMenuItem"
        Me.UndoRowToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.UndoRowToolStripMenuItem.Text = "Undo Row"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(137, 6)
        '
        'FormatToolStripMenuItem
        '
        Me.FormatToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CurrencyToolStripMenuItem, Me.DdmmyyyyToolStripMenuItem, Me.YyyymmddToolStripMenuItem, Me.YyyymmddToolStripMenuItem1})
        Me.FormatToolStripMenuItem.Name = "FormatToolStripMenuItem"
        Me.FormatToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.FormatToolStripMenuItem.Text = "Format"
        '
        'CurrencyToolStripMenuItem
        '
        Me.CurrencyToolStripMenuItem.Name = "CurrencyToolStripMenuItem"
        Me.CurrencyToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.CurrencyToolStripMenuItem.Text = "Currency"
        '
        'DdmmyyyyToolStripMenuItem
        '
        Me.DdmmyyyyToolStripMenuItem.Name = "DdmmyyyyToolStripMenuItem"
        Me.DdmmyyyyToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.DdmmyyyyToolStripMenuItem.Text = "dd/mm/yyyy"
        '
        'YyyymmddToolStripMenuItem
        '
        Me.YyyymmddToolStripMenuItem.Name = "YyyymmddToolStripMenuItem"
        Me.YyyymmddToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.YyyymmddToolStripMenuItem.Text = "yyyy-mm-dd"
        '
        'YyyymmddToolStripMenuItem1
        '
        Me.YyyymmddToolStripMenuItem1.Name = "YyyymmddToolStripMenuItem1"
        Me.YyyymmddToolStripMenuItem1.Size = New System.Drawing.Size(145, 22)
        Me.YyyymmddToolStripMenuItem1.Text = "yyyy/mm/dd"
        '
        'fraPreview
        '
        Me.fraPreview.Controls.Add(Me.Label7)
        Me.fraPreview.Controls.Add(Me.Label6)
        Me.fraPreview.Controls.Add(Me.Label5)
        Me.fraPreview.Controls.Add(Me.DataGridView4)
        Me.fraPreview.Controls.Add(Me.DataGridView3)
        Me.fraPreview.Controls.Add(Me.DataGridView2)
        Me.fraPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPreview.Location = New System.Drawing.Point(4, 314)
        Me.fraPreview.Name = "fraPreview"
        Me.fraPreview.Size = New System.Drawing.Size(849, 321)
        Me.fraPreview.TabIndex = 39
        Me.fraPreview.TabStop = False
        Me.fraPreview.Text = "Preview Data"
        Me.ToolTip1.SetToolTip(Me.fraPreview, "Click on the column header to sort the data in ascending or descending order")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Header"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 105)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Detail"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 257)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Trailer"
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.AllowUserToDeleteRows = False
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Location = New System.Drawing.Point(56, 257)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.ReadOnly = True
        Me.DataGridView4.Size = New System.Drawing.Size(740, 58)
        Me.DataGridView4.TabIndex = 6
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Location = New System.Drawing.Point(56, 105)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.Size = New System.Drawing.Size(740, 144)
        Me.DataGridView3.TabIndex = 5
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(55, 32)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.Size = New System.Drawing.Size(740, 67)
        Me.DataGridView2.TabIndex = 4
        '
        'fraSelectFields
        '
        Me.fraSelectFields.Controls.Add(Me.lblFieldLongDescripion)
        Me.fraSelectFields.Controls.Add(Me.Label4)
        Me.fraSelectFields.Controls.Add(Me.DataGridView1)
        Me.fraSelectFields.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSelectFields.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSelectFields.Location = New System.Drawing.Point(4, 133)
        Me.fraSelectFields.Name = "fraSelectFields"
        Me.fraSelectFields.Size = New System.Drawing.Size(849, 175)
        Me.fraSelectFields.TabIndex = 40
        Me.fraSelectFields.TabStop = False
        Me.fraSelectFields.Text = "Select Fields to include in Export"
        '
        'lblFieldLongDescripion
        '
        Me.lblFieldLongDescripion.AutoSize = True
        Me.lblFieldLongDescripion.Location = New System.Drawing.Point(30, 157)
        Me.lblFieldLongDescripion.Name = "lblFieldLongDescripion"
        Me.lblFieldLongDescripion.Size = New System.Drawing.Size(0, 13)
        Me.lblFieldLongDescripion.TabIndex = 37
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label4.Location = New System.Drawing.Point(348, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(414, 13)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "(Click the Right mouse button, in the grid, for a dropdown menu of data editing " & _
            "options)"
        '
        'fraSQL
        '
        Me.fraSQL.Controls.Add(Me.Label8)
        Me.fraSQL.Controls.Add(Me.Label9)
        Me.fraSQL.Controls.Add(Me.Label10)
        Me.fraSQL.Controls.Add(Me.txtSQLTrailer)
        Me.fraSQL.Controls.Add(Me.txtSQLDetail)
        Me.fraSQL.Controls.Add(Me.txtSQLHeader)
        Me.fraSQL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSQL.Location = New System.Drawing.Point(4, 314)
        Me.fraSQL.Name = "fraSQL"
        Me.fraSQL.Size = New System.Drawing.Size(849, 321)
        Me.fraSQL.TabIndex = 41
        Me.fraSQL.TabStop = False
        Me.fraSQL.Text = "SQL"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(27, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Header"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(27, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Detail"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(28, 257)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Trailer"
        '
        'txtSQLTrailer
        '
        Me.txtSQLTrailer.Location = New System.Drawing.Point(30, 274)
        Me.txtSQLTrailer.Multiline = True
        Me.txtSQLTrailer.Name = "txtSQLTrailer"
        Me.txtSQLTrailer.ReadOnly = True
        Me.txtSQLTrailer.Size = New System.Drawing.Size(740, 41)
        Me.txtSQLTrailer.TabIndex = 2
        '
        'txtSQLDetail
        '
        Me.txtSQLDetail.Location = New System.Drawing.Point(30, 105)
        Me.txtSQLDetail.Multiline = True
        Me.txtSQLDetail.Name = "txtSQLDetail"
        Me.txtSQLDetail.ReadOnly = True
        Me.txtSQLDetail.Size = New System.Drawing.Size(740, 144)
        Me.txtSQLDetail.TabIndex = 1
        '
        'txtSQLHeader
        '
        Me.txtSQLHeader.Location = New System.Drawing.Point(29, 39)
        Me.txtSQLHeader.Multiline = True
        Me.txtSQLHeader.Name = "txtSQLHeader"
        Me.txtSQLHeader.ReadOnly = True
        Me.txtSQLHeader.Size = New System.Drawing.Size(740, 36)
        Me.txtSQLHeader.TabIndex = 0
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Location = New System.Drawing.Point(355, 650)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(64, 43)
        Me.cmdRefresh.TabIndex = 11
        Me.cmdRefresh.Text = "&Refresh"
        Me.cmdRefresh.UseVisualStyleBackColor = True
        '
        'cmdPreview
        '
        Me.cmdPreview.Location = New System.Drawing.Point(273, 650)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(64, 43)
        Me.cmdPreview.TabIndex = 10
        Me.cmdPreview.Text = "&Preview"
        Me.cmdPreview.UseVisualStyleBackColor = True
        '
        'cmdView
        '
        Me.cmdView.Location = New System.Drawing.Point(191, 650)
        Me.cmdView.Name = "cmdView"
        Me.cmdView.Size = New System.Drawing.Size(64, 43)
        Me.cmdView.TabIndex = 9
        Me.cmdView.Text = "&View Test file"
        Me.cmdView.UseVisualStyleBackColor = True
        '
        'cmdCreate
        '
        Me.cmdCreate.Location = New System.Drawing.Point(109, 650)
        Me.cmdCreate.Name = "cmdCreate"
        Me.cmdCreate.Size = New System.Drawing.Size(64, 43)
        Me.cmdCreate.TabIndex = 8
        Me.cmdCreate.Text = "Create &Test file"
        Me.cmdCreate.UseVisualStyleBackColor = True
        '
        'cmdViewSQL
        '
        Me.cmdViewSQL.Location = New System.Drawing.Point(25, 650)
        Me.cmdViewSQL.Name = "cmdViewSQL"
        Me.cmdViewSQL.Size = New System.Drawing.Size(64, 43)
        Me.cmdViewSQL.TabIndex = 7
        Me.cmdViewSQL.Text = "&SQL"
        Me.cmdViewSQL.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = True
        '
        'cmdInstructions
        '
        Me.cmdInstructions.Location = New System.Drawing.Point(753, 8)
        Me.cmdInstructions.Name = "cmdInstructions"
        Me.cmdInstructions.Size = New System.Drawing.Size(72, 22)
        Me.cmdInstructions.TabIndex = 42
        Me.cmdInstructions.Text = "Instructions"
        Me.cmdInstructions.UseVisualStyleBackColor = True
        '
        'cmdAddStandardDefinitions
        '
        Me.cmdAddStandardDefinitions.Location = New System.Drawing.Point(202, 10)
        Me.cmdAddStandardDefinitions.Name = "cmdAddStandardDefinitions"
        Me.cmdAddStandardDefinitions.Size = New System.Drawing.Size(211, 22)
        Me.cmdAddStandardDefinitions.TabIndex = 43
        Me.cmdAddStandardDefinitions.Text = "Select Pre-Defined Pension Definition..."
        Me.cmdAddStandardDefinitions.UseVisualStyleBackColor = True
        '
        'cboPreDefinedPension
        '
        Me.cboPreDefinedPension.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreDefinedPension.FormattingEnabled = True
        Me.cboPreDefinedPension.Location = New System.Drawing.Point(204, 36)
        Me.cboPreDefinedPension.Name = "cboPreDefinedPension"
        Me.cboPreDefinedPension.Size = New System.Drawing.Size(208, 21)
        Me.cboPreDefinedPension.TabIndex = 44
        Me.cboPreDefinedPension.Visible = False
        '
        'frmCreatePensionExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(858, 703)
        Me.Controls.Add(Me.cboPreDefinedPension)
        Me.Controls.Add(Me.cmdAddStandardDefinitions)
        Me.Controls.Add(Me.cmdInstructions)
        Me.Controls.Add(Me.lst)
        Me.Controls.Add(Me.fraSelectFields)
        Me.Controls.Add(Me.cboPensionProvider)
        Me.Controls.Add(Me.cmdCreate)
        Me.Controls.Add(Me.cmdViewSQL)
        Me.Controls.Add(Me.cmdAddPensionProvider)
        Me.Controls.Add(Me.cmdPreview)
        Me.Controls.Add(Me.cmdView)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.cmdUndo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPensionDefinitionFileName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdSaveFile)
        Me.Controls.Add(Me.cmdDeleteFile)
        Me.Controls.Add(Me.cmdAddNewFile)
        Me.Controls.Add(Me.fraPreview)
        Me.Controls.Add(Me.fraSQL)
        Me.Name = "frmCreatePensionExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create/Edit Pension Definition File"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.fraPreview.ResumeLayout(False)
        Me.fraPreview.PerformLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraSelectFields.ResumeLayout(False)
        Me.fraSelectFields.PerformLayout()
        Me.fraSQL.ResumeLayout(False)
        Me.fraSQL.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
