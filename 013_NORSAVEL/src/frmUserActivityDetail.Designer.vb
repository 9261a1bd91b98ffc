<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserActivityDetail
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblDueDate = New System.Windows.Forms.Label()
        Me.txtDueDate = New System.Windows.Forms.TextBox()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.txtProgress = New System.Windows.Forms.TextBox()
        Me.dgvActivityDetail = New System.Windows.Forms.DataGridView()
        Me.colStart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEnd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colProgress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnInProgress = New System.Windows.Forms.Button()
        Me.btnMarkAsComplete = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.dgvActivityDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCompany
        '
        Me.lblCompany.Location = New System.Drawing.Point(12, 15)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(90, 20)
        Me.lblCompany.TabIndex = 0
        Me.lblCompany.Text = "Company"
        '
        'txtCompany
        '
        Me.txtCompany.Location = New System.Drawing.Point(108, 12)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.ReadOnly = True
        Me.txtCompany.Size = New System.Drawing.Size(460, 20)
        Me.txtCompany.TabIndex = 1
        '
        'lblSubject
        '
        Me.lblSubject.Location = New System.Drawing.Point(12, 41)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.Size = New System.Drawing.Size(90, 20)
        Me.lblSubject.TabIndex = 2
        Me.lblSubject.Text = "Subject"
        '
        'txtSubject
        '
        Me.txtSubject.Location = New System.Drawing.Point(108, 38)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.ReadOnly = True
        Me.txtSubject.Size = New System.Drawing.Size(460, 20)
        Me.txtSubject.TabIndex = 3
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(12, 67)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(90, 20)
        Me.lblDescription.TabIndex = 4
        Me.lblDescription.Text = "Description"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(108, 64)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ReadOnly = True
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescription.Size = New System.Drawing.Size(460, 80)
        Me.txtDescription.TabIndex = 5
        '
        'lblDueDate
        '
        Me.lblDueDate.Location = New System.Drawing.Point(12, 153)
        Me.lblDueDate.Name = "lblDueDate"
        Me.lblDueDate.Size = New System.Drawing.Size(90, 20)
        Me.lblDueDate.TabIndex = 6
        Me.lblDueDate.Text = "Due Date"
        '
        'txtDueDate
        '
        Me.txtDueDate.Location = New System.Drawing.Point(108, 150)
        Me.txtDueDate.Name = "txtDueDate"
        Me.txtDueDate.ReadOnly = True
        Me.txtDueDate.Size = New System.Drawing.Size(150, 20)
        Me.txtDueDate.TabIndex = 7
        '
        'lblProgress
        '
        Me.lblProgress.Location = New System.Drawing.Point(290, 153)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(90, 20)
        Me.lblProgress.TabIndex = 8
        Me.lblProgress.Text = "Progress"
        '
        'txtProgress
        '
        Me.txtProgress.Location = New System.Drawing.Point(386, 150)
        Me.txtProgress.Name = "txtProgress"
        Me.txtProgress.ReadOnly = True
        Me.txtProgress.Size = New System.Drawing.Size(182, 20)
        Me.txtProgress.TabIndex = 9
        '
        'dgvActivityDetail
        '
        Me.dgvActivityDetail.AllowUserToAddRows = False
        Me.dgvActivityDetail.AllowUserToDeleteRows = False
        Me.dgvActivityDetail.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvActivityDetail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colStart, Me.colEnd, Me.colProgress})
        Me.dgvActivityDetail.Location = New System.Drawing.Point(12, 180)
        Me.dgvActivityDetail.Name = "dgvActivityDetail"
        Me.dgvActivityDetail.ReadOnly = True
        Me.dgvActivityDetail.RowHeadersVisible = False
        Me.dgvActivityDetail.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvActivityDetail.Size = New System.Drawing.Size(556, 160)
        Me.dgvActivityDetail.TabIndex = 10
        '
        'colStart
        '
        Me.colStart.HeaderText = "Start"
        Me.colStart.Name = "colStart"
        Me.colStart.ReadOnly = True
        '
        'colEnd
        '
        Me.colEnd.HeaderText = "End"
        Me.colEnd.Name = "colEnd"
        Me.colEnd.ReadOnly = True
        '
        'colProgress
        '
        Me.colProgress.HeaderText = "Progress"
        Me.colProgress.Name = "colProgress"
        Me.colProgress.ReadOnly = True
        '
        'btnInProgress
        '
        Me.btnInProgress.Location = New System.Drawing.Point(12, 350)
        Me.btnInProgress.Name = "btnInProgress"
        Me.btnInProgress.Size = New System.Drawing.Size(120, 28)
        Me.btnInProgress.TabIndex = 11
        Me.btnInProgress.Text = "In Progress"
        Me.btnInProgress.UseVisualStyleBackColor = True
        '
        'btnMarkAsComplete
        '
        Me.btnMarkAsComplete.Location = New System.Drawing.Point(138, 350)
        Me.btnMarkAsComplete.Name = "btnMarkAsComplete"
        Me.btnMarkAsComplete.Size = New System.Drawing.Size(120, 28)
        Me.btnMarkAsComplete.TabIndex = 12
        Me.btnMarkAsComplete.Text = "Mark as Complete"
        Me.btnMarkAsComplete.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(468, 350)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 28)
        Me.btnClose.TabIndex = 13
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmUserActivityDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(580, 390)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnMarkAsComplete)
        Me.Controls.Add(Me.btnInProgress)
        Me.Controls.Add(Me.dgvActivityDetail)
        Me.Controls.Add(Me.txtProgress)
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.txtDueDate)
        Me.Controls.Add(Me.lblDueDate)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtSubject)
        Me.Controls.Add(Me.lblSubject)
        Me.Controls.Add(Me.txtCompany)
        Me.Controls.Add(Me.lblCompany)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUserActivityDetail"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Activity Detail"
        CType(Me.dgvActivityDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblDueDate As System.Windows.Forms.Label
    Friend WithEvents txtDueDate As System.Windows.Forms.TextBox
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents txtProgress As System.Windows.Forms.TextBox
    Friend WithEvents dgvActivityDetail As System.Windows.Forms.DataGridView
    Friend WithEvents colStart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEnd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colProgress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnInProgress As System.Windows.Forms.Button
    Friend WithEvents btnMarkAsComplete As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
