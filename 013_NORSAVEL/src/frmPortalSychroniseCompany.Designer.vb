<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPortalSychroniseCompany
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
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.pnlSubmission = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblLocalChangesResult = New System.Windows.Forms.Label()
        Me.hlLocalChanges = New System.Windows.Forms.LinkLabel()
        Me.hlLocalChangesError = New System.Windows.Forms.LinkLabel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblUpdatesResult = New System.Windows.Forms.Label()
        Me.hlUpdates = New System.Windows.Forms.LinkLabel()
        Me.hlUpdatesError = New System.Windows.Forms.LinkLabel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblNewRecordsResult = New System.Windows.Forms.Label()
        Me.hlNewRecords = New System.Windows.Forms.LinkLabel()
        Me.hlNewRecordsError = New System.Windows.Forms.LinkLabel()
        Me.lblLocalChanges = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCurrentSetup = New System.Windows.Forms.Label()
        Me.imgNewRecordSuccess = New System.Windows.Forms.PictureBox()
        Me.imgUpdatesSuccess = New System.Windows.Forms.PictureBox()
        Me.imgLocalChangesSuccess = New System.Windows.Forms.PictureBox()
        Me.imgNewRecords = New System.Windows.Forms.PictureBox()
        Me.imgUpdates = New System.Windows.Forms.PictureBox()
        Me.imgLocalChanges = New System.Windows.Forms.PictureBox()
        Me.pnlContainer = New System.Windows.Forms.Panel()
        Me.btnResync = New System.Windows.Forms.Button()
        Me.pnlFooter.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.pnlSubmission.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.imgNewRecordSuccess, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUpdatesSuccess, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgLocalChangesSuccess, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgNewRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUpdates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgLocalChanges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-47, 360)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(700, 1)
        Me.pnlHR.TabIndex = 124
        Me.pnlHR.Tag = "pnlHR"
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(12, 21)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(345, 36)
        Me.lblHeaderTitle.TabIndex = 27
        Me.lblHeaderTitle.Tag = "Title"
        Me.lblHeaderTitle.Text = "Synchronise with Talmevik Portal"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnResync)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 359)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(605, 80)
        Me.pnlFooter.TabIndex = 123
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnClose.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnClose.Location = New System.Drawing.Point(427, 18)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.pnlHeader.Controls.Add(Me.lblHeaderTitle)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(605, 80)
        Me.pnlHeader.TabIndex = 122
        '
        'pnlSubmission
        '
        Me.pnlSubmission.Controls.Add(Me.FlowLayoutPanel3)
        Me.pnlSubmission.Controls.Add(Me.FlowLayoutPanel2)
        Me.pnlSubmission.Controls.Add(Me.FlowLayoutPanel1)
        Me.pnlSubmission.Controls.Add(Me.lblLocalChanges)
        Me.pnlSubmission.Controls.Add(Me.Label2)
        Me.pnlSubmission.Controls.Add(Me.Label1)
        Me.pnlSubmission.Controls.Add(Me.lblCurrentSetup)
        Me.pnlSubmission.Controls.Add(Me.imgNewRecordSuccess)
        Me.pnlSubmission.Controls.Add(Me.imgUpdatesSuccess)
        Me.pnlSubmission.Controls.Add(Me.imgLocalChangesSuccess)
        Me.pnlSubmission.Controls.Add(Me.imgNewRecords)
        Me.pnlSubmission.Controls.Add(Me.imgUpdates)
        Me.pnlSubmission.Controls.Add(Me.imgLocalChanges)
        Me.pnlSubmission.Location = New System.Drawing.Point(0, 0)
        Me.pnlSubmission.Name = "pnlSubmission"
        Me.pnlSubmission.Size = New System.Drawing.Size(605, 251)
        Me.pnlSubmission.TabIndex = 164
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.lblLocalChangesResult)
        Me.FlowLayoutPanel3.Controls.Add(Me.hlLocalChanges)
        Me.FlowLayoutPanel3.Controls.Add(Me.hlLocalChangesError)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(110, 191)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(446, 35)
        Me.FlowLayoutPanel3.TabIndex = 18
        '
        'lblLocalChangesResult
        '
        Me.lblLocalChangesResult.AutoSize = True
        Me.lblLocalChangesResult.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocalChangesResult.Location = New System.Drawing.Point(3, 0)
        Me.lblLocalChangesResult.Name = "lblLocalChangesResult"
        Me.lblLocalChangesResult.Size = New System.Drawing.Size(0, 15)
        Me.lblLocalChangesResult.TabIndex = 14
        '
        'hlLocalChanges
        '
        Me.hlLocalChanges.AutoSize = True
        Me.hlLocalChanges.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hlLocalChanges.Location = New System.Drawing.Point(9, 0)
        Me.hlLocalChanges.Name = "hlLocalChanges"
        Me.hlLocalChanges.Size = New System.Drawing.Size(0, 15)
        Me.hlLocalChanges.TabIndex = 15
        '
        'hlLocalChangesError
        '
        Me.hlLocalChangesError.AutoSize = True
        Me.hlLocalChangesError.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hlLocalChangesError.ForeColor = System.Drawing.Color.Red
        Me.hlLocalChangesError.LinkColor = System.Drawing.Color.Red
        Me.hlLocalChangesError.Location = New System.Drawing.Point(15, 0)
        Me.hlLocalChangesError.Name = "hlLocalChangesError"
        Me.hlLocalChangesError.Size = New System.Drawing.Size(0, 15)
        Me.hlLocalChangesError.TabIndex = 16
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.lblUpdatesResult)
        Me.FlowLayoutPanel2.Controls.Add(Me.hlUpdates)
        Me.FlowLayoutPanel2.Controls.Add(Me.hlUpdatesError)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(110, 130)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(446, 35)
        Me.FlowLayoutPanel2.TabIndex = 17
        '
        'lblUpdatesResult
        '
        Me.lblUpdatesResult.AutoSize = True
        Me.lblUpdatesResult.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdatesResult.Location = New System.Drawing.Point(3, 0)
        Me.lblUpdatesResult.Name = "lblUpdatesResult"
        Me.lblUpdatesResult.Size = New System.Drawing.Size(0, 15)
        Me.lblUpdatesResult.TabIndex = 14
        '
        'hlUpdates
        '
        Me.hlUpdates.AutoSize = True
        Me.hlUpdates.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hlUpdates.Location = New System.Drawing.Point(9, 0)
        Me.hlUpdates.Name = "hlUpdates"
        Me.hlUpdates.Size = New System.Drawing.Size(0, 15)
        Me.hlUpdates.TabIndex = 15
        '
        'hlUpdatesError
        '
        Me.hlUpdatesError.AutoSize = True
        Me.hlUpdatesError.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hlUpdatesError.ForeColor = System.Drawing.Color.Red
        Me.hlUpdatesError.LinkColor = System.Drawing.Color.Red
        Me.hlUpdatesError.Location = New System.Drawing.Point(15, 0)
        Me.hlUpdatesError.Name = "hlUpdatesError"
        Me.hlUpdatesError.Size = New System.Drawing.Size(0, 15)
        Me.hlUpdatesError.TabIndex = 16
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.lblNewRecordsResult)
        Me.FlowLayoutPanel1.Controls.Add(Me.hlNewRecords)
        Me.FlowLayoutPanel1.Controls.Add(Me.hlNewRecordsError)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(110, 68)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(446, 31)
        Me.FlowLayoutPanel1.TabIndex = 16
        '
        'lblNewRecordsResult
        '
        Me.lblNewRecordsResult.AutoSize = True
        Me.lblNewRecordsResult.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewRecordsResult.Location = New System.Drawing.Point(3, 0)
        Me.lblNewRecordsResult.Name = "lblNewRecordsResult"
        Me.lblNewRecordsResult.Size = New System.Drawing.Size(0, 15)
        Me.lblNewRecordsResult.TabIndex = 13
        '
        'hlNewRecords
        '
        Me.hlNewRecords.AutoSize = True
        Me.hlNewRecords.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hlNewRecords.Location = New System.Drawing.Point(9, 0)
        Me.hlNewRecords.Name = "hlNewRecords"
        Me.hlNewRecords.Size = New System.Drawing.Size(0, 15)
        Me.hlNewRecords.TabIndex = 14
        '
        'hlNewRecordsError
        '
        Me.hlNewRecordsError.AutoSize = True
        Me.hlNewRecordsError.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hlNewRecordsError.ForeColor = System.Drawing.Color.Red
        Me.hlNewRecordsError.LinkColor = System.Drawing.Color.Red
        Me.hlNewRecordsError.Location = New System.Drawing.Point(15, 0)
        Me.hlNewRecordsError.Name = "hlNewRecordsError"
        Me.hlNewRecordsError.Size = New System.Drawing.Size(0, 15)
        Me.hlNewRecordsError.TabIndex = 15
        '
        'lblLocalChanges
        '
        Me.lblLocalChanges.AutoSize = True
        Me.lblLocalChanges.Location = New System.Drawing.Point(110, 191)
        Me.lblLocalChanges.Name = "lblLocalChanges"
        Me.lblLocalChanges.Size = New System.Drawing.Size(0, 13)
        Me.lblLocalChanges.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.Label2.Location = New System.Drawing.Point(106, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(244, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Tag = "h4"
        Me.Label2.Text = "Upload local changes to portal"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.Label1.Location = New System.Drawing.Point(106, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(228, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Tag = "h4"
        Me.Label1.Text = "Retrieve updates from portal"
        '
        'lblCurrentSetup
        '
        Me.lblCurrentSetup.AutoSize = True
        Me.lblCurrentSetup.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.lblCurrentSetup.Location = New System.Drawing.Point(106, 41)
        Me.lblCurrentSetup.Name = "lblCurrentSetup"
        Me.lblCurrentSetup.Size = New System.Drawing.Size(259, 23)
        Me.lblCurrentSetup.TabIndex = 0
        Me.lblCurrentSetup.Tag = "h4"
        Me.lblCurrentSetup.Text = "Retrieve new records from portal"
        '
        'imgNewRecordSuccess
        '
        Me.imgNewRecordSuccess.Image = My.Resources.Resources.SuccessTickPurple_30x30
        Me.imgNewRecordSuccess.Location = New System.Drawing.Point(80, 43)
        Me.imgNewRecordSuccess.Name = "imgNewRecordSuccess"
        Me.imgNewRecordSuccess.Size = New System.Drawing.Size(20, 20)
        Me.imgNewRecordSuccess.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgNewRecordSuccess.TabIndex = 10
        Me.imgNewRecordSuccess.TabStop = False
        Me.imgNewRecordSuccess.Visible = False
        '
        'imgUpdatesSuccess
        '
        Me.imgUpdatesSuccess.Image = My.Resources.Resources.SuccessTickPurple_30x30
        Me.imgUpdatesSuccess.Location = New System.Drawing.Point(80, 106)
        Me.imgUpdatesSuccess.Name = "imgUpdatesSuccess"
        Me.imgUpdatesSuccess.Size = New System.Drawing.Size(20, 20)
        Me.imgUpdatesSuccess.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgUpdatesSuccess.TabIndex = 11
        Me.imgUpdatesSuccess.TabStop = False
        Me.imgUpdatesSuccess.Visible = False
        '
        'imgLocalChangesSuccess
        '
        Me.imgLocalChangesSuccess.Image = My.Resources.Resources.SuccessTickPurple_30x30
        Me.imgLocalChangesSuccess.Location = New System.Drawing.Point(80, 171)
        Me.imgLocalChangesSuccess.Name = "imgLocalChangesSuccess"
        Me.imgLocalChangesSuccess.Size = New System.Drawing.Size(20, 20)
        Me.imgLocalChangesSuccess.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgLocalChangesSuccess.TabIndex = 12
        Me.imgLocalChangesSuccess.TabStop = False
        Me.imgLocalChangesSuccess.Visible = False
        '
        'imgNewRecords
        '
        Me.imgNewRecords.Image = My.Resources.Resources.AnimatedLoadingPurple_30x30
        Me.imgNewRecords.Location = New System.Drawing.Point(80, 43)
        Me.imgNewRecords.Name = "imgNewRecords"
        Me.imgNewRecords.Size = New System.Drawing.Size(20, 20)
        Me.imgNewRecords.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgNewRecords.TabIndex = 5
        Me.imgNewRecords.TabStop = False
        '
        'imgUpdates
        '
        Me.imgUpdates.Image = My.Resources.Resources.AnimatedLoadingPurple_30x30
        Me.imgUpdates.Location = New System.Drawing.Point(80, 106)
        Me.imgUpdates.Name = "imgUpdates"
        Me.imgUpdates.Size = New System.Drawing.Size(20, 20)
        Me.imgUpdates.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgUpdates.TabIndex = 6
        Me.imgUpdates.TabStop = False
        '
        'imgLocalChanges
        '
        Me.imgLocalChanges.Image = My.Resources.Resources.AnimatedLoadingPurple_30x30
        Me.imgLocalChanges.Location = New System.Drawing.Point(80, 170)
        Me.imgLocalChanges.Name = "imgLocalChanges"
        Me.imgLocalChanges.Size = New System.Drawing.Size(20, 20)
        Me.imgLocalChanges.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgLocalChanges.TabIndex = 7
        Me.imgLocalChanges.TabStop = False
        '
        'pnlContainer
        '
        Me.pnlContainer.BackColor = System.Drawing.Color.Transparent
        Me.pnlContainer.Controls.Add(Me.pnlSubmission)
        Me.pnlContainer.Location = New System.Drawing.Point(0, 77)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(607, 281)
        Me.pnlContainer.TabIndex = 165
        '
        'btnResync
        '
        Me.btnResync.BackColor = System.Drawing.Color.White
        Me.btnResync.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnResync.Enabled = False
        Me.btnResync.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnResync.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnResync.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnResync.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnResync.Location = New System.Drawing.Point(263, 18)
        Me.btnResync.Name = "btnResync"
        Me.btnResync.Size = New System.Drawing.Size(158, 42)
        Me.btnResync.TabIndex = 99
        Me.btnResync.Tag = "SubAction"
        Me.btnResync.Text = "Resync"
        Me.btnResync.UseVisualStyleBackColor = False
        '
        'frmPortalSychroniseCompany
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(605, 439)
        Me.Controls.Add(Me.pnlContainer)
        Me.Controls.Add(Me.pnlHR)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.MaximumSize = New System.Drawing.Size(621, 477)
        Me.MinimumSize = New System.Drawing.Size(621, 477)
        Me.Name = "frmPortalSychroniseCompany"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Synchronise with QPortal"
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlSubmission.ResumeLayout(False)
        Me.pnlSubmission.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.imgNewRecordSuccess, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUpdatesSuccess, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgLocalChangesSuccess, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgNewRecords, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUpdates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgLocalChanges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents pnlSubmission As System.Windows.Forms.Panel
    Friend WithEvents lblCurrentSetup As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents imgNewRecords As System.Windows.Forms.PictureBox
    Friend WithEvents imgLocalChanges As System.Windows.Forms.PictureBox
    Friend WithEvents imgUpdates As System.Windows.Forms.PictureBox
    Friend WithEvents imgLocalChangesSuccess As System.Windows.Forms.PictureBox
    Friend WithEvents imgUpdatesSuccess As System.Windows.Forms.PictureBox
    Friend WithEvents imgNewRecordSuccess As System.Windows.Forms.PictureBox
    Friend WithEvents pnlContainer As System.Windows.Forms.Panel
    Friend WithEvents lblNewRecordsResult As System.Windows.Forms.Label
    Friend WithEvents lblLocalChanges As System.Windows.Forms.Label
    Friend WithEvents lblUpdatesResult As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents hlNewRecords As System.Windows.Forms.LinkLabel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents hlUpdates As System.Windows.Forms.LinkLabel
    Friend WithEvents hlUpdatesError As System.Windows.Forms.LinkLabel
    Friend WithEvents hlNewRecordsError As System.Windows.Forms.LinkLabel
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblLocalChangesResult As System.Windows.Forms.Label
    Friend WithEvents hlLocalChanges As System.Windows.Forms.LinkLabel
    Friend WithEvents hlLocalChangesError As System.Windows.Forms.LinkLabel
    Private WithEvents btnResync As System.Windows.Forms.Button

End Class
