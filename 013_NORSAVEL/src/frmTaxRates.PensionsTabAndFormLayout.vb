Option Strict Off
Option Explicit On
Imports NORSAVEL.clsCO2Payments_NT
Imports NORSAVEL.clsPension_NT

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmTaxRates
    Inherits System.Windows.Forms.Form

#Region "Initialize Component"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart16()
        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.
        'Do not modify it using the code editor.
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 14)
        Me.Label7.TabIndex = 480
        Me.Label7.Text = "Lower Threshold"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(101, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 14)
        Me.Label5.TabIndex = 479
        Me.Label5.Text = "Qualifying Earnings"
        Me.Label50.BackColor = System.Drawing.SystemColors.Control
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label50.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(12, 172)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(51, 17)
        Me.Label50.TabIndex = 448
        Me.Label50.Text = "2 Weekly"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblWPenQELET2Weekly.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenQELET2Weekly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenQELET2Weekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenQELET2Weekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenQELET2Weekly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenQELET2Weekly.Location = New System.Drawing.Point(64, 172)
        Me.lblWPenQELET2Weekly.Name = "lblWPenQELET2Weekly"
        Me.lblWPenQELET2Weekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenQELET2Weekly.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenQELET2Weekly.TabIndex = 447
        Me.lblWPenQELET2Weekly.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label54.BackColor = System.Drawing.SystemColors.Control
        Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label54.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(12, 140)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label54.Size = New System.Drawing.Size(45, 17)
        Me.Label54.TabIndex = 444
        Me.Label54.Text = "Monthly"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblWPenQELETMonthly.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenQELETMonthly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenQELETMonthly.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenQELETMonthly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenQELETMonthly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenQELETMonthly.Location = New System.Drawing.Point(64, 140)
        Me.lblWPenQELETMonthly.Name = "lblWPenQELETMonthly"
        Me.lblWPenQELETMonthly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenQELETMonthly.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenQELETMonthly.TabIndex = 443
        Me.lblWPenQELETMonthly.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label58.BackColor = System.Drawing.SystemColors.Control
        Me.Label58.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label58.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(14, 108)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label58.Size = New System.Drawing.Size(43, 17)
        Me.Label58.TabIndex = 440
        Me.Label58.Text = "Weekly"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblWPenQELETWeekly.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenQELETWeekly.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenQELETWeekly.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenQELETWeekly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenQELETWeekly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenQELETWeekly.Location = New System.Drawing.Point(64, 108)
        Me.lblWPenQELETWeekly.Name = "lblWPenQELETWeekly"
        Me.lblWPenQELETWeekly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenQELETWeekly.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenQELETWeekly.TabIndex = 439
        Me.lblWPenQELETWeekly.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label62.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(16, 76)
        Me.Label62.Name = "Label62"
        Me.Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label62.Size = New System.Drawing.Size(41, 17)
        Me.Label62.TabIndex = 436
        Me.Label62.Text = "Annual"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblWPenQELETAnnual.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenQELETAnnual.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenQELETAnnual.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenQELETAnnual.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenQELETAnnual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenQELETAnnual.Location = New System.Drawing.Point(64, 76)
        Me.lblWPenQELETAnnual.Name = "lblWPenQELETAnnual"
        Me.lblWPenQELETAnnual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenQELETAnnual.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenQELETAnnual.TabIndex = 435
        Me.lblWPenQELETAnnual.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblC1_26.BackColor = System.Drawing.SystemColors.Info
        Me._lblC1_26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblC1_26.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblC1_26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblC1_26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC1.SetIndex(Me._lblC1_26, CType(26, Short))
        Me._lblC1_26.Location = New System.Drawing.Point(264, 112)
        Me._lblC1_26.Name = "_lblC1_26"
        Me._lblC1_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblC1_26.Size = New System.Drawing.Size(33, 17)
        Me._lblC1_26.TabIndex = 231
        Me._lblC1_26.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblC1_25.BackColor = System.Drawing.SystemColors.Info
        Me._lblC1_25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblC1_25.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblC1_25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblC1_25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC1.SetIndex(Me._lblC1_25, CType(25, Short))
        Me._lblC1_25.Location = New System.Drawing.Point(264, 112)
        Me._lblC1_25.Name = "_lblC1_25"
        Me._lblC1_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblC1_25.Size = New System.Drawing.Size(33, 17)
        Me._lblC1_25.TabIndex = 230
        Me._lblC1_25.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.AcceptButton = Me.cmdPrint
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(641, 507)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.tabRates)
        Me.Controls.Add(Me._lblC1_26)
        Me.Controls.Add(Me._lblC1_25)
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
        Me.Text = "Tax, NIC, SSP, SMP, and Student Loans"
        Me.tabRates.ResumeLayout(False)
        Me._tabRates_TabPage0.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me._tabRates_TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me._tabRates_TabPage2.ResumeLayout(False)
        Me._tabRates_TabPage3.ResumeLayout(False)
        Me.fraStdNI2016Onwards.ResumeLayout(False)
        Me.fraStdNI2015Onwards.ResumeLayout(False)
        Me._tabRates_TabPage4.ResumeLayout(False)
        Me.fraCOSRS2015Onwards.ResumeLayout(False)
        Me._tabRates_TabPage5.ResumeLayout(False)
        Me._tabRates_TabPage6.ResumeLayout(False)
        Me._tabRates_TabPage7.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me._tabRates_TabPage8.ResumeLayout(False)
        Me._tabRates_TabPage9.ResumeLayout(False)
        Me.fraNMWApril.ResumeLayout(False)
        Me.fraNMWSeptember.ResumeLayout(False)
        Me.fraNMWOctober.ResumeLayout(False)
        Me.tabWorkplacePensions.ResumeLayout(False)
        Me.grpWorkPensions.ResumeLayout(False)
        Me.grpWorkPensions.PerformLayout()
        CType(Me.lblA1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblA2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblABC1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblABC2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblC1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblETaxCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblGpointer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblJ1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMaxrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNIBandA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNIBandM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNIBandW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNMW1Oct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNMW30Sept, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblRebLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSCRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSTxRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTxBand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTxRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
