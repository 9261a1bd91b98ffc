<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRTIPeriodOfInactivity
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
        Me.cmdSubmit = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.optNoEmployees = New System.Windows.Forms.RadioButton()
        Me.optFutureInactivity = New System.Windows.Forms.RadioButton()
        Me.optEarlierInactivity = New System.Windows.Forms.RadioButton()
        Me.cboFutureFrom = New System.Windows.Forms.ComboBox()
        Me.From = New System.Windows.Forms.Label()
        Me.cboFutureTo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFromDate = New System.Windows.Forms.TextBox()
        Me.txtToDate = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Month = New System.Windows.Forms.Label()
        Me.cboFromEarlierYear = New System.Windows.Forms.ComboBox()
        Me.cboFromEarlierMonth = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboToEarlierYear = New System.Windows.Forms.ComboBox()
        Me.cboToEarlierMonth = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSubmit
        '
        Me.cmdSubmit.Location = New System.Drawing.Point(157, 557)
        Me.cmdSubmit.Name = "cmdSubmit"
        Me.cmdSubmit.Size = New System.Drawing.Size(78, 32)
        Me.cmdSubmit.TabIndex = 10
        Me.cmdSubmit.Text = "&Submit"
        Me.cmdSubmit.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(250, 557)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(78, 32)
        Me.cmdCancel.TabIndex = 11
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'optNoEmployees
        '
        Me.optNoEmployees.AutoSize = True
        Me.optNoEmployees.Location = New System.Drawing.Point(49, 39)
        Me.optNoEmployees.Name = "optNoEmployees"
        Me.optNoEmployees.Size = New System.Drawing.Size(211, 17)
        Me.optNoEmployees.TabIndex = 0
        Me.optNoEmployees.TabStop = True
        Me.optNoEmployees.Text = "No employee payments made for month"
        Me.optNoEmployees.UseVisualStyleBackColor = True
        '
        'optFutureInactivity
        '
        Me.optFutureInactivity.AutoSize = True
        Me.optFutureInactivity.Location = New System.Drawing.Point(49, 167)
        Me.optFutureInactivity.Name = "optFutureInactivity"
        Me.optFutureInactivity.Size = New System.Drawing.Size(163, 17)
        Me.optFutureInactivity.TabIndex = 4
        Me.optFutureInactivity.TabStop = True
        Me.optFutureInactivity.Text = "Submit future inactivity period"
        Me.optFutureInactivity.UseVisualStyleBackColor = True
        '
        'optEarlierInactivity
        '
        Me.optEarlierInactivity.AutoSize = True
        Me.optEarlierInactivity.Location = New System.Drawing.Point(48, 257)
        Me.optEarlierInactivity.Name = "optEarlierInactivity"
        Me.optEarlierInactivity.Size = New System.Drawing.Size(164, 17)
        Me.optEarlierInactivity.TabIndex = 7
        Me.optEarlierInactivity.TabStop = True
        Me.optEarlierInactivity.Text = "Submit earlier inactivity period"
        Me.optEarlierInactivity.UseVisualStyleBackColor = True
        '
        'cboFutureFrom
        '
        Me.cboFutureFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFutureFrom.FormattingEnabled = True
        Me.cboFutureFrom.Location = New System.Drawing.Point(68, 216)
        Me.cboFutureFrom.Name = "cboFutureFrom"
        Me.cboFutureFrom.Size = New System.Drawing.Size(73, 21)
        Me.cboFutureFrom.TabIndex = 5
        '
        'From
        '
        Me.From.AutoSize = True
        Me.From.Location = New System.Drawing.Point(65, 199)
        Me.From.Name = "From"
        Me.From.Size = New System.Drawing.Size(30, 13)
        Me.From.TabIndex = 5
        Me.From.Text = "From"
        '
        'cboFutureTo
        '
        Me.cboFutureTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFutureTo.FormattingEnabled = True
        Me.cboFutureTo.Location = New System.Drawing.Point(167, 216)
        Me.cboFutureTo.Name = "cboFutureTo"
        Me.cboFutureTo.Size = New System.Drawing.Size(73, 21)
        Me.cboFutureTo.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(164, 199)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "To"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(65, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Month"
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.Location = New System.Drawing.Point(65, 111)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(30, 13)
        Me.lblFrom.TabIndex = 13
        Me.lblFrom.Text = "From"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(164, 111)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "To"
        '
        'txtFromDate
        '
        Me.txtFromDate.Location = New System.Drawing.Point(66, 127)
        Me.txtFromDate.Name = "txtFromDate"
        Me.txtFromDate.ReadOnly = True
        Me.txtFromDate.Size = New System.Drawing.Size(70, 20)
        Me.txtFromDate.TabIndex = 2
        '
        'txtToDate
        '
        Me.txtToDate.Location = New System.Drawing.Point(167, 127)
        Me.txtToDate.Name = "txtToDate"
        Me.txtToDate.ReadOnly = True
        Me.txtToDate.Size = New System.Drawing.Size(70, 20)
        Me.txtToDate.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Month)
        Me.GroupBox2.Controls.Add(Me.cboFromEarlierYear)
        Me.GroupBox2.Controls.Add(Me.cboFromEarlierMonth)
        Me.GroupBox2.Location = New System.Drawing.Point(49, 330)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(211, 70)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "From"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(115, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Year"
        '
        'Month
        '
        Me.Month.AutoSize = True
        Me.Month.Location = New System.Drawing.Point(16, 25)
        Me.Month.Name = "Month"
        Me.Month.Size = New System.Drawing.Size(37, 13)
        Me.Month.TabIndex = 13
        Me.Month.Text = "Month"
        '
        'cboFromEarlierYear
        '
        Me.cboFromEarlierYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFromEarlierYear.FormattingEnabled = True
        Me.cboFromEarlierYear.Location = New System.Drawing.Point(118, 43)
        Me.cboFromEarlierYear.Name = "cboFromEarlierYear"
        Me.cboFromEarlierYear.Size = New System.Drawing.Size(73, 21)
        Me.cboFromEarlierYear.TabIndex = 8
        '
        'cboFromEarlierMonth
        '
        Me.cboFromEarlierMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFromEarlierMonth.FormattingEnabled = True
        Me.cboFromEarlierMonth.Location = New System.Drawing.Point(19, 43)
        Me.cboFromEarlierMonth.Name = "cboFromEarlierMonth"
        Me.cboFromEarlierMonth.Size = New System.Drawing.Size(73, 21)
        Me.cboFromEarlierMonth.TabIndex = 7
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.cboToEarlierYear)
        Me.GroupBox3.Controls.Add(Me.cboToEarlierMonth)
        Me.GroupBox3.Location = New System.Drawing.Point(49, 406)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(211, 70)
        Me.GroupBox3.TabIndex = 16
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "To"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(115, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Year"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Month"
        '
        'cboToEarlierYear
        '
        Me.cboToEarlierYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboToEarlierYear.FormattingEnabled = True
        Me.cboToEarlierYear.Location = New System.Drawing.Point(118, 43)
        Me.cboToEarlierYear.Name = "cboToEarlierYear"
        Me.cboToEarlierYear.Size = New System.Drawing.Size(73, 21)
        Me.cboToEarlierYear.TabIndex = 11
        '
        'cboToEarlierMonth
        '
        Me.cboToEarlierMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboToEarlierMonth.FormattingEnabled = True
        Me.cboToEarlierMonth.Location = New System.Drawing.Point(19, 43)
        Me.cboToEarlierMonth.Name = "cboToEarlierMonth"
        Me.cboToEarlierMonth.Size = New System.Drawing.Size(73, 21)
        Me.cboToEarlierMonth.TabIndex = 10
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboMonth)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.txtToDate)
        Me.GroupBox1.Controls.Add(Me.txtFromDate)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lblFrom)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboFutureTo)
        Me.GroupBox1.Controls.Add(Me.From)
        Me.GroupBox1.Controls.Add(Me.cboFutureFrom)
        Me.GroupBox1.Controls.Add(Me.optEarlierInactivity)
        Me.GroupBox1.Controls.Add(Me.optFutureInactivity)
        Me.GroupBox1.Controls.Add(Me.optNoEmployees)
        Me.GroupBox1.Location = New System.Drawing.Point(42, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(305, 497)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select option"
        '
        'cboMonth
        '
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Location = New System.Drawing.Point(66, 78)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(73, 21)
        Me.cboMonth.TabIndex = 17
        '
        'frmRTIPeriodOfInactivity
        '
        Me.AcceptButton = Me.cmdSubmit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(389, 599)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSubmit)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "frmRTIPeriodOfInactivity"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Period of inactivity"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdSubmit As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents optNoEmployees As System.Windows.Forms.RadioButton
    Friend WithEvents optFutureInactivity As System.Windows.Forms.RadioButton
    Friend WithEvents optEarlierInactivity As System.Windows.Forms.RadioButton
    Friend WithEvents cboFutureFrom As System.Windows.Forms.ComboBox
    Friend WithEvents From As System.Windows.Forms.Label
    Friend WithEvents cboFutureTo As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFromDate As System.Windows.Forms.TextBox
    Friend WithEvents txtToDate As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Month As System.Windows.Forms.Label
    Friend WithEvents cboFromEarlierYear As System.Windows.Forms.ComboBox
    Friend WithEvents cboFromEarlierMonth As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboToEarlierYear As System.Windows.Forms.ComboBox
    Friend WithEvents cboToEarlierMonth As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox

End Class
