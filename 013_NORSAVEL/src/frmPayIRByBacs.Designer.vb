<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayIRByBacs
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
    Public WithEvents cboEnd As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdSearch As System.Windows.Forms.Button
    Public WithEvents lblDestination As System.Windows.Forms.Label
    Public WithEvents fraFileLocation As System.Windows.Forms.GroupBox
    Public WithEvents cmdCreateFile As System.Windows.Forms.Button
    Public WithEvents cmdSelectAll As System.Windows.Forms.Button
    Public WithEvents cmdInverseSelection As System.Windows.Forms.Button
    Public WithEvents fraCompanySel As System.Windows.Forms.GroupBox
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents lvwCompany As System.Windows.Forms.ListView
    Public WithEvents mecDebitDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents lblDebitDate As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblCompany As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSelectAll = New System.Windows.Forms.Button
        Me.cmdInverseSelection = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.cboEnd = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.fraFileLocation = New System.Windows.Forms.GroupBox
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.lblDestination = New System.Windows.Forms.Label
        Me.cmdCreateFile = New System.Windows.Forms.Button
        Me.fraCompanySel = New System.Windows.Forms.GroupBox
        Me.cmdDeselectAll = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.lvwCompany = New System.Windows.Forms.ListView
        Me.mecDebitDate = New System.Windows.Forms.MaskedTextBox
        Me.lblDebitDate = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblCompany = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.radDefault = New System.Windows.Forms.RadioButton
        Me.radROYLine = New System.Windows.Forms.RadioButton
        Me.radApacs18 = New System.Windows.Forms.RadioButton
        Me.chkIncludeAlreadySentByBacs = New System.Windows.Forms.CheckBox
        Me.Frame1.SuspendLayout()
        Me.fraFileLocation.SuspendLayout()
        Me.fraCompanySel.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelectAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectAll.Location = New System.Drawing.Point(8, 36)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelectAll.Size = New System.Drawing.Size(67, 41)
        Me.cmdSelectAll.TabIndex = 7
        Me.cmdSelectAll.Text = "&Select All"
        Me.ToolTip1.SetToolTip(Me.cmdSelectAll, "Click to exit without making any changes")
        Me.cmdSelectAll.UseVisualStyleBackColor = False
        '
        'cmdInverseSelection
        '
        Me.cmdInverseSelection.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInverseSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInverseSelection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInverseSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInverseSelection.Location = New System.Drawing.Point(158, 35)
        Me.cmdInverseSelection.Name = "cmdInverseSelection"
        Me.cmdInverseSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInverseSelection.Size = New System.Drawing.Size(67, 41)
        Me.cmdInverseSelection.TabIndex = 9
        Me.cmdInverseSelection.Text = "&Inverse Selection"
        Me.ToolTip1.SetToolTip(Me.cmdInverseSelection, "Click to exit without making any changes")
        Me.cmdInverseSelection.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cboEnd)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(264, 493)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(172, 41)
        Me.Frame1.TabIndex = 19
        Me.Frame1.TabStop = False
        '
        'cboEnd
        '
        Me.cboEnd.BackColor = System.Drawing.SystemColors.Window
        Me.cboEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEnd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEnd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEnd.Location = New System.Drawing.Point(96, 16)
        Me.cboEnd.Name = "cboEnd"
        Me.cboEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEnd.Size = New System.Drawing.Size(41, 22)
        Me.cboEnd.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(81, 17)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Pay Period"
        '
        'fraFileLocation
        '
        Me.fraFileLocation.BackColor = System.Drawing.SystemColors.Control
        Me.fraFileLocation.Controls.Add(Me.cmdSearch)
        Me.fraFileLocation.Controls.Add(Me.lblDestination)
        Me.fraFileLocation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraFileLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraFileLocation.Location = New System.Drawing.Point(8, 421)
        Me.fraFileLocation.Name = "fraFileLocation"
        Me.fraFileLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraFileLocation.Size = New System.Drawing.Size(428, 57)
        Me.fraFileLocation.TabIndex = 18
        Me.fraFileLocation.TabStop = False
        Me.fraFileLocation.Text = "Select File Location"
        '
        'cmdSearch
        '
        Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSearch.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSearch.Location = New System.Drawing.Point(371, 24)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearch.Size = New System.Drawing.Size(41, 27)
        Me.cmdSearch.TabIndex = 3
        Me.cmdSearch.Text = "..."
        Me.cmdSearch.UseVisualStyleBackColor = False
        '
        'lblDestination
        '
        Me.lblDestination.BackColor = System.Drawing.SystemColors.Window
        Me.lblDestination.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDestination.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDestination.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestination.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDestination.Location = New System.Drawing.Point(8, 24)
        Me.lblDestination.Name = "lblDestination"
        Me.lblDestination.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDestination.Size = New System.Drawing.Size(345, 20)
        Me.lblDestination.TabIndex = 2
        '
        'cmdCreateFile
        '
        Me.cmdCreateFile.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCreateFile.CausesValidation = False
        Me.cmdCreateFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCreateFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCreateFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCreateFile.Location = New System.Drawing.Point(264, 541)
        Me.cmdCreateFile.Name = "cmdCreateFile"
        Me.cmdCreateFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCreateFile.Size = New System.Drawing.Size(73, 33)
        Me.cmdCreateFile.TabIndex = 11
        Me.cmdCreateFile.Text = "C&reate File"
        Me.cmdCreateFile.UseVisualStyleBackColor = False
        '
        'fraCompanySel
        '
        Me.fraCompanySel.BackColor = System.Drawing.SystemColors.Control
        Me.fraCompanySel.Controls.Add(Me.cmdDeselectAll)
        Me.fraCompanySel.Controls.Add(Me.cmdSelectAll)
        Me.fraCompanySel.Controls.Add(Me.cmdInverseSelection)
        Me.fraCompanySel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCompanySel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCompanySel.Location = New System.Drawing.Point(8, 485)
        Me.fraCompanySel.Name = "fraCompanySel"
        Me.fraCompanySel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCompanySel.Size = New System.Drawing.Size(241, 89)
        Me.fraCompanySel.TabIndex = 13
        Me.fraCompanySel.TabStop = False
        '
        'cmdDeselectAll
        '
        Me.cmdDeselectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeselectAll.Location = New System.Drawing.Point(81, 36)
        Me.cmdDeselectAll.Name = "cmdDeselectAll"
        Me.cmdDeselectAll.Size = New System.Drawing.Size(71, 40)
        Me.cmdDeselectAll.TabIndex = 10
        Me.cmdDeselectAll.Text = "&Deselect All"
        Me.cmdDeselectAll.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.CausesValidation = False
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(363, 540)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(73, 33)
        Me.cmdClose.TabIndex = 12
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'lvwCompany
        '
        Me.lvwCompany.BackColor = System.Drawing.SystemColors.Window
        Me.lvwCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwCompany.FullRowSelect = True
        Me.lvwCompany.HideSelection = False
        Me.lvwCompany.Location = New System.Drawing.Point(7, 33)
        Me.lvwCompany.Name = "lvwCompany"
        Me.lvwCompany.Size = New System.Drawing.Size(412, 265)
        Me.lvwCompany.TabIndex = 0
        Me.lvwCompany.UseCompatibleStateImageBehavior = False
        Me.lvwCompany.View = System.Windows.Forms.View.Details
        '
        'mecDebitDate
        '
        Me.mecDebitDate.AllowPromptAsInput = False
        Me.mecDebitDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecDebitDate.Location = New System.Drawing.Point(146, 301)
        Me.mecDebitDate.Mask = "##/##/####"
        Me.mecDebitDate.Name = "mecDebitDate"
        Me.mecDebitDate.Size = New System.Drawing.Size(81, 20)
        Me.mecDebitDate.TabIndex = 1
        Me.mecDebitDate.Visible = False
        '
        'lblDebitDate
        '
        Me.lblDebitDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblDebitDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDebitDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDebitDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDebitDate.Location = New System.Drawing.Point(26, 301)
        Me.lblDebitDate.Name = "lblDebitDate"
        Me.lblDebitDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDebitDate.Size = New System.Drawing.Size(113, 17)
        Me.lblDebitDate.TabIndex = 21
        Me.lblDebitDate.Text = "Payment Debit Date"
        Me.lblDebitDate.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(343, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(49, 25)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Override"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(263, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(57, 25)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Calculated"
        '
        'lblCompany
        '
        Me.lblCompany.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompany.Location = New System.Drawing.Point(15, 9)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompany.Size = New System.Drawing.Size(137, 17)
        Me.lblCompany.TabIndex = 15
        Me.lblCompany.Text = "Company"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radDefault)
        Me.GroupBox1.Controls.Add(Me.radROYLine)
        Me.GroupBox1.Controls.Add(Me.radApacs18)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 331)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(425, 84)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "File Format"
        '
        'radDefault
        '
        Me.radDefault.AutoSize = True
        Me.radDefault.Checked = True
        Me.radDefault.Location = New System.Drawing.Point(10, 19)
        Me.radDefault.Name = "radDefault"
        Me.radDefault.Size = New System.Drawing.Size(59, 18)
        Me.radDefault.TabIndex = 25
        Me.radDefault.TabStop = True
        Me.radDefault.Text = "Default"
        Me.radDefault.UseVisualStyleBackColor = True
        '
        'radROYLine
        '
        Me.radROYLine.AutoSize = True
        Me.radROYLine.Location = New System.Drawing.Point(10, 59)
        Me.radROYLine.Name = "radROYLine"
        Me.radROYLine.Size = New System.Drawing.Size(380, 18)
        Me.radROYLine.TabIndex = 24
        Me.radROYLine.Text = "Create all Companies as ROYLine format - single file named IRBACSMNTH"
        Me.radROYLine.UseVisualStyleBackColor = True
        '
        'radApacs18
        '
        Me.radApacs18.AutoSize = True
        Me.radApacs18.Location = New System.Drawing.Point(10, 39)
        Me.radApacs18.Name = "radApacs18"
        Me.radApacs18.Size = New System.Drawing.Size(383, 18)
        Me.radApacs18.TabIndex = 23
        Me.radApacs18.Text = "Create all Companies as APACS18 format - single file named IRBACSMNTH"
        Me.radApacs18.UseVisualStyleBackColor = True
        '
        'chkIncludeAlreadySentByBacs
        '
        Me.chkIncludeAlreadySentByBacs.AutoSize = True
        Me.chkIncludeAlreadySentByBacs.Location = New System.Drawing.Point(242, 304)
        Me.chkIncludeAlreadySentByBacs.Name = "chkIncludeAlreadySentByBacs"
        Me.chkIncludeAlreadySentByBacs.Size = New System.Drawing.Size(169, 18)
        Me.chkIncludeAlreadySentByBacs.TabIndex = 25
        Me.chkIncludeAlreadySentByBacs.Text = "Include Already Sent By Bacs"
        Me.chkIncludeAlreadySentByBacs.UseVisualStyleBackColor = True
        '
        'frmPayIRByBacs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(439, 588)
        Me.Controls.Add(Me.chkIncludeAlreadySentByBacs)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.fraFileLocation)
        Me.Controls.Add(Me.cmdCreateFile)
        Me.Controls.Add(Me.fraCompanySel)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lvwCompany)
        Me.Controls.Add(Me.mecDebitDate)
        Me.Controls.Add(Me.lblDebitDate)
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
        Me.Name = Me.mstr_MODULE_NAME
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pay HMRC By Bacs"
        Me.Frame1.ResumeLayout(False)
        Me.fraFileLocation.ResumeLayout(False)
        Me.fraCompanySel.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdDeselectAll As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radDefault As System.Windows.Forms.RadioButton
    Friend WithEvents radROYLine As System.Windows.Forms.RadioButton
    Friend WithEvents radApacs18 As System.Windows.Forms.RadioButton
    Friend WithEvents chkIncludeAlreadySentByBacs As System.Windows.Forms.CheckBox
End Class
