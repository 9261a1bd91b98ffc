<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAuditTrail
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
    Public WithEvents cboFontSize As System.Windows.Forms.ComboBox
    Public WithEvents fraFontSize As System.Windows.Forms.GroupBox
    Public WithEvents chkProcessing As System.Windows.Forms.CheckBox
    Public WithEvents _chkExport_0 As System.Windows.Forms.CheckBox
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents cboCompany As System.Windows.Forms.ComboBox
    Public WithEvents txtFromDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents txtToDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents prgBar As System.Windows.Forms.ProgressBar
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblCompany As System.Windows.Forms.Label
    Public WithEvents chkExport As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.fraFontSize = New System.Windows.Forms.GroupBox
        Me.cboFontSize = New System.Windows.Forms.ComboBox
        Me.chkProcessing = New System.Windows.Forms.CheckBox
        Me._chkExport_0 = New System.Windows.Forms.CheckBox
        Me.cboCompany = New System.Windows.Forms.ComboBox
        Me.txtFromDate = New System.Windows.Forms.MaskedTextBox
        Me.txtToDate = New System.Windows.Forms.MaskedTextBox
        Me.prgBar = New System.Windows.Forms.ProgressBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblCompany = New System.Windows.Forms.Label
        Me.chkExport = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.grpPDVViewer = New System.Windows.Forms.GroupBox
        Me.radAllCompanies = New System.Windows.Forms.RadioButton
        Me.radNewPage = New System.Windows.Forms.RadioButton
        Me.radCurrentComp = New System.Windows.Forms.RadioButton
        Me.fraFontSize.SuspendLayout()
        CType(Me.chkExport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPDVViewer.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(210, 201)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(65, 33)
        Me.cmdClose.TabIndex = 7
        Me.cmdClose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close Audit Trail form")
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(116, 201)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(65, 33)
        Me.cmdDelete.TabIndex = 6
        Me.cmdDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.cmdDelete, "Delete all audit trail records that match criteria")
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(12, 201)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(65, 33)
        Me.cmdPrint.TabIndex = 5
        Me.cmdPrint.Text = "&Print"
        Me.ToolTip1.SetToolTip(Me.cmdPrint, "Print all audit records that match criteria")
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'fraFontSize
        '
        Me.fraFontSize.BackColor = System.Drawing.SystemColors.Control
        Me.fraFontSize.Controls.Add(Me.cboFontSize)
        Me.fraFontSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraFontSize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraFontSize.Location = New System.Drawing.Point(196, 128)
        Me.fraFontSize.Name = "fraFontSize"
        Me.fraFontSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraFontSize.Size = New System.Drawing.Size(79, 54)
        Me.fraFontSize.TabIndex = 12
        Me.fraFontSize.TabStop = False
        Me.fraFontSize.Text = "Font Size"
        '
        'cboFontSize
        '
        Me.cboFontSize.BackColor = System.Drawing.SystemColors.Window
        Me.cboFontSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFontSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFontSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFontSize.Location = New System.Drawing.Point(8, 24)
        Me.cboFontSize.Name = "cboFontSize"
        Me.cboFontSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFontSize.Size = New System.Drawing.Size(49, 22)
        Me.cboFontSize.TabIndex = 13
        '
        'chkProcessing
        '
        Me.chkProcessing.BackColor = System.Drawing.SystemColors.Control
        Me.chkProcessing.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkProcessing.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkProcessing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProcessing.Location = New System.Drawing.Point(16, 151)
        Me.chkProcessing.Name = "chkProcessing"
        Me.chkProcessing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkProcessing.Size = New System.Drawing.Size(180, 25)
        Me.chkProcessing.TabIndex = 4
        Me.chkProcessing.Text = "Suppress processing records"
        Me.chkProcessing.UseVisualStyleBackColor = False
        '
        '_chkExport_0
        '
        Me._chkExport_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkExport_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkExport_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkExport_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExport.SetIndex(Me._chkExport_0, CType(0, Short))
        Me._chkExport_0.Location = New System.Drawing.Point(16, 128)
        Me._chkExport_0.Name = "_chkExport_0"
        Me._chkExport_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkExport_0.Size = New System.Drawing.Size(165, 17)
        Me._chkExport_0.TabIndex = 3
        Me._chkExport_0.Text = "Export"
        Me._chkExport_0.UseVisualStyleBackColor = False
        '
        'cboCompany
        '
        Me.cboCompany.BackColor = System.Drawing.SystemColors.Window
        Me.cboCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCompany.Location = New System.Drawing.Point(12, 32)
        Me.cboCompany.Name = "cboCompany"
        Me.cboCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCompany.Size = New System.Drawing.Size(263, 22)
        Me.cboCompany.TabIndex = 0
        Me.cboCompany.Text = "cboCompany"
        '
        'txtFromDate
        '
        Me.txtFromDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFromDate.Location = New System.Drawing.Point(12, 88)
        Me.txtFromDate.Mask = "##/##/####"
        Me.txtFromDate.Name = "txtFromDate"
        Me.txtFromDate.Size = New System.Drawing.Size(97, 20)
        Me.txtFromDate.TabIndex = 1
        Me.txtFromDate.Tag = "DOB|0"
        '
        'txtToDate
        '
        Me.txtToDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToDate.Location = New System.Drawing.Point(178, 88)
        Me.txtToDate.Mask = "##/##/####"
        Me.txtToDate.Name = "txtToDate"
        Me.txtToDate.Size = New System.Drawing.Size(97, 20)
        Me.txtToDate.TabIndex = 2
        Me.txtToDate.Tag = "DOB|0"
        '
        'prgBar
        '
        Me.prgBar.Location = New System.Drawing.Point(12, 245)
        Me.prgBar.Name = "prgBar"
        Me.prgBar.Size = New System.Drawing.Size(53, 21)
        Me.prgBar.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(175, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(89, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "To"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(89, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "From"
        '
        'lblCompany
        '
        Me.lblCompany.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompany.Location = New System.Drawing.Point(12, 16)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompany.Size = New System.Drawing.Size(93, 21)
        Me.lblCompany.TabIndex = 8
        Me.lblCompany.Text = "Company"
        '
        'grpPDVViewer
        '
        Me.grpPDVViewer.BackColor = System.Drawing.SystemColors.Control
        Me.grpPDVViewer.Controls.Add(Me.radAllCompanies)
        Me.grpPDVViewer.Controls.Add(Me.radNewPage)
        Me.grpPDVViewer.Controls.Add(Me.radCurrentComp)
        Me.grpPDVViewer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPDVViewer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpPDVViewer.Location = New System.Drawing.Point(7, 118)
        Me.grpPDVViewer.Name = "grpPDVViewer"
        Me.grpPDVViewer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpPDVViewer.Size = New System.Drawing.Size(288, 64)
        Me.grpPDVViewer.TabIndex = 139
        Me.grpPDVViewer.TabStop = False
        Me.grpPDVViewer.Text = "PDV Viewer"
        Me.grpPDVViewer.Visible = False
        '
        'radAllCompanies
        '
        Me.radAllCompanies.BackColor = System.Drawing.SystemColors.Control
        Me.radAllCompanies.Cursor = System.Windows.Forms.Cursors.Default
        Me.radAllCompanies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAllCompanies.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radAllCompanies.Location = New System.Drawing.Point(173, 11)
        Me.radAllCompanies.Name = "radAllCompanies"
        Me.radAllCompanies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radAllCompanies.Size = New System.Drawing.Size(95, 47)
        Me.radAllCompanies.TabIndex = 125
        Me.radAllCompanies.Text = "All companies with no page throw"
        Me.radAllCompanies.UseVisualStyleBackColor = False
        '
        'radNewPage
        '
        Me.radNewPage.BackColor = System.Drawing.SystemColors.Control
        Me.radNewPage.Checked = True
        Me.radNewPage.Cursor = System.Windows.Forms.Cursors.Default
        Me.radNewPage.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radNewPage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radNewPage.Location = New System.Drawing.Point(85, 10)
        Me.radNewPage.Name = "radNewPage"
        Me.radNewPage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radNewPage.Size = New System.Drawing.Size(89, 48)
        Me.radNewPage.TabIndex = 123
        Me.radNewPage.TabStop = True
        Me.radNewPage.Text = "New page per company"
        Me.radNewPage.UseVisualStyleBackColor = False
        '
        'radCurrentComp
        '
        Me.radCurrentComp.BackColor = System.Drawing.SystemColors.Control
        Me.radCurrentComp.Cursor = System.Windows.Forms.Cursors.Default
        Me.radCurrentComp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radCurrentComp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radCurrentComp.Location = New System.Drawing.Point(6, 12)
        Me.radCurrentComp.Name = "radCurrentComp"
        Me.radCurrentComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.radCurrentComp.Size = New System.Drawing.Size(78, 46)
        Me.radCurrentComp.TabIndex = 122
        Me.radCurrentComp.Text = "Current Company Only"
        Me.radCurrentComp.UseVisualStyleBackColor = False
        '
        'frmAuditTrail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(299, 276)
        Me.Controls.Add(Me.grpPDVViewer)
        Me.Controls.Add(Me.fraFontSize)
        Me.Controls.Add(Me.chkProcessing)
        Me.Controls.Add(Me._chkExport_0)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cboCompany)
        Me.Controls.Add(Me.txtFromDate)
        Me.Controls.Add(Me.txtToDate)
        Me.Controls.Add(Me.prgBar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCompany)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAuditTrail"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Audit Trail"
        Me.fraFontSize.ResumeLayout(False)
        CType(Me.chkExport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPDVViewer.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents grpPDVViewer As System.Windows.Forms.GroupBox
    Public WithEvents radNewPage As System.Windows.Forms.RadioButton
    Public WithEvents radCurrentComp As System.Windows.Forms.RadioButton
    Public WithEvents radAllCompanies As System.Windows.Forms.RadioButton
#End Region
End Class
