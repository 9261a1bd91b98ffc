<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGALRALIADatabaseSetup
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
        Me.txtServerName = New System.Windows.Forms.TextBox
        Me.txtInstanceName = New System.Windows.Forms.TextBox
        Me.txtSystemDatabaseID = New System.Windows.Forms.TextBox
        Me.txtINILocation = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdTestConnection = New System.Windows.Forms.Button
        Me.cmdPopulate = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCompanyDatabaseID = New System.Windows.Forms.TextBox
        Me.cmdRemoveSettings = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtServerName
        '
        Me.txtServerName.Location = New System.Drawing.Point(159, 77)
        Me.txtServerName.Name = "txtServerName"
        Me.txtServerName.Size = New System.Drawing.Size(378, 20)
        Me.txtServerName.TabIndex = 3
        '
        'txtInstanceName
        '
        Me.txtInstanceName.Location = New System.Drawing.Point(159, 123)
        Me.txtInstanceName.Name = "txtInstanceName"
        Me.txtInstanceName.Size = New System.Drawing.Size(378, 20)
        Me.txtInstanceName.TabIndex = 4
        '
        'txtSystemDatabaseID
        '
        Me.txtSystemDatabaseID.Location = New System.Drawing.Point(159, 169)
        Me.txtSystemDatabaseID.Name = "txtSystemDatabaseID"
        Me.txtSystemDatabaseID.Size = New System.Drawing.Size(57, 20)
        Me.txtSystemDatabaseID.TabIndex = 5
        '
        'txtINILocation
        '
        Me.txtINILocation.Location = New System.Drawing.Point(159, 28)
        Me.txtINILocation.Name = "txtINILocation"
        Me.txtINILocation.Size = New System.Drawing.Size(378, 20)
        Me.txtINILocation.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Server Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Instance Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 176)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "System Database ID"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "GALRALIA.INI Location"
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(543, 28)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(59, 21)
        Me.cmdBrowse.TabIndex = 2
        Me.cmdBrowse.Text = "Browse..."
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(524, 276)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(102, 38)
        Me.cmdClose.TabIndex = 10
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(406, 277)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(102, 38)
        Me.cmdSave.TabIndex = 9
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdTestConnection
        '
        Me.cmdTestConnection.Location = New System.Drawing.Point(283, 277)
        Me.cmdTestConnection.Name = "cmdTestConnection"
        Me.cmdTestConnection.Size = New System.Drawing.Size(102, 38)
        Me.cmdTestConnection.TabIndex = 8
        Me.cmdTestConnection.Text = "&Test Connection"
        Me.cmdTestConnection.UseVisualStyleBackColor = True
        '
        'cmdPopulate
        '
        Me.cmdPopulate.Location = New System.Drawing.Point(159, 276)
        Me.cmdPopulate.Name = "cmdPopulate"
        Me.cmdPopulate.Size = New System.Drawing.Size(102, 38)
        Me.cmdPopulate.TabIndex = 7
        Me.cmdPopulate.Text = "&Populate values from GALRALIA.INI"
        Me.cmdPopulate.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 220)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Company Database ID"
        '
        'txtCompanyDatabaseID
        '
        Me.txtCompanyDatabaseID.Location = New System.Drawing.Point(159, 213)
        Me.txtCompanyDatabaseID.Name = "txtCompanyDatabaseID"
        Me.txtCompanyDatabaseID.Size = New System.Drawing.Size(57, 20)
        Me.txtCompanyDatabaseID.TabIndex = 6
        '
        'cmdRemoveSettings
        '
        Me.cmdRemoveSettings.Location = New System.Drawing.Point(35, 276)
        Me.cmdRemoveSettings.Name = "cmdRemoveSettings"
        Me.cmdRemoveSettings.Size = New System.Drawing.Size(102, 38)
        Me.cmdRemoveSettings.TabIndex = 11
        Me.cmdRemoveSettings.Text = "&Remove Settings"
        Me.cmdRemoveSettings.UseVisualStyleBackColor = True
        '
        'frmGALRALIADatabaseSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(639, 327)
        Me.Controls.Add(Me.cmdRemoveSettings)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtCompanyDatabaseID)
        Me.Controls.Add(Me.cmdPopulate)
        Me.Controls.Add(Me.cmdTestConnection)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtINILocation)
        Me.Controls.Add(Me.txtSystemDatabaseID)
        Me.Controls.Add(Me.txtInstanceName)
        Me.Controls.Add(Me.txtServerName)
        Me.KeyPreview = True
        Me.Name = "frmGALRALIADatabaseSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "GALRALIA Database Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtServerName As System.Windows.Forms.TextBox
    Friend WithEvents txtInstanceName As System.Windows.Forms.TextBox
    Friend WithEvents txtSystemDatabaseID As System.Windows.Forms.TextBox
    Friend WithEvents txtINILocation As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdTestConnection As System.Windows.Forms.Button
    Friend WithEvents cmdPopulate As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyDatabaseID As System.Windows.Forms.TextBox
    Friend WithEvents cmdRemoveSettings As System.Windows.Forms.Button
End Class
