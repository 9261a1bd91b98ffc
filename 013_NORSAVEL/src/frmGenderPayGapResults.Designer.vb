<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmGenderPayGapResults
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.txtQuartile1Women = New System.Windows.Forms.TextBox()
        Me.txtQuartile2Women = New System.Windows.Forms.TextBox()
        Me.txtQuartile3Women = New System.Windows.Forms.TextBox()
        Me.txtQuartile4Women = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtQuartile4Men = New System.Windows.Forms.TextBox()
        Me.txtQuartile3Men = New System.Windows.Forms.TextBox()
        Me.txtQuartile2Men = New System.Windows.Forms.TextBox()
        Me.txtQuartile1Men = New System.Windows.Forms.TextBox()
        Me.txtBonusPayWomen = New System.Windows.Forms.TextBox()
        Me.txtBonusPayMen = New System.Windows.Forms.TextBox()
        Me.txtBonusPayMean = New System.Windows.Forms.TextBox()
        Me.txtBonusPayMedian = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtBasePayMedianGenderPayGap = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtBasePayMeanGenderPayGap = New System.Windows.Forms.TextBox()
        Me.txtBasePayMeanHourlyRateForMen = New System.Windows.Forms.TextBox()
        Me.txtBasePayMeanHourlyRateForWomen = New System.Windows.Forms.TextBox()
        Me.txtBasePayMedianHourlyRateForMen = New System.Windows.Forms.TextBox()
        Me.txtBasePayMedianHourlyRateForWomen = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.pnlMain.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.BackColor = System.Drawing.Color.White
        Me.pnlMain.Controls.Add(Me.Label35)
        Me.pnlMain.Controls.Add(Me.Label36)
        Me.pnlMain.Controls.Add(Me.Label34)
        Me.pnlMain.Controls.Add(Me.Label33)
        Me.pnlMain.Controls.Add(Me.txtBasePayMedianHourlyRateForWomen)
        Me.pnlMain.Controls.Add(Me.txtBasePayMedianHourlyRateForMen)
        Me.pnlMain.Controls.Add(Me.txtBasePayMeanHourlyRateForWomen)
        Me.pnlMain.Controls.Add(Me.txtBasePayMeanHourlyRateForMen)
        Me.pnlMain.Controls.Add(Me.Label32)
        Me.pnlMain.Controls.Add(Me.txtBasePayMeanGenderPayGap)
        Me.pnlMain.Controls.Add(Me.Label31)
        Me.pnlMain.Controls.Add(Me.txtBasePayMedianGenderPayGap)
        Me.pnlMain.Controls.Add(Me.Label27)
        Me.pnlMain.Controls.Add(Me.Label28)
        Me.pnlMain.Controls.Add(Me.Label29)
        Me.pnlMain.Controls.Add(Me.Label30)
        Me.pnlMain.Controls.Add(Me.txtBonusPayMedian)
        Me.pnlMain.Controls.Add(Me.txtBonusPayMean)
        Me.pnlMain.Controls.Add(Me.txtBonusPayMen)
        Me.pnlMain.Controls.Add(Me.txtBonusPayWomen)
        Me.pnlMain.Controls.Add(Me.Label23)
        Me.pnlMain.Controls.Add(Me.Label24)
        Me.pnlMain.Controls.Add(Me.Label25)
        Me.pnlMain.Controls.Add(Me.Label26)
        Me.pnlMain.Controls.Add(Me.txtQuartile4Men)
        Me.pnlMain.Controls.Add(Me.txtQuartile3Men)
        Me.pnlMain.Controls.Add(Me.txtQuartile2Men)
        Me.pnlMain.Controls.Add(Me.txtQuartile1Men)
        Me.pnlMain.Controls.Add(Me.Label22)
        Me.pnlMain.Controls.Add(Me.Label21)
        Me.pnlMain.Controls.Add(Me.Label4)
        Me.pnlMain.Controls.Add(Me.Label2)
        Me.pnlMain.Controls.Add(Me.txtQuartile4Women)
        Me.pnlMain.Controls.Add(Me.txtQuartile3Women)
        Me.pnlMain.Controls.Add(Me.txtQuartile2Women)
        Me.pnlMain.Controls.Add(Me.txtQuartile1Women)
        Me.pnlMain.Controls.Add(Me.Label20)
        Me.pnlMain.Controls.Add(Me.Label19)
        Me.pnlMain.Controls.Add(Me.Label18)
        Me.pnlMain.Controls.Add(Me.Label17)
        Me.pnlMain.Controls.Add(Me.Label16)
        Me.pnlMain.Controls.Add(Me.Label15)
        Me.pnlMain.Controls.Add(Me.Label14)
        Me.pnlMain.Controls.Add(Me.Label13)
        Me.pnlMain.Controls.Add(Me.Label12)
        Me.pnlMain.Controls.Add(Me.Label11)
        Me.pnlMain.Controls.Add(Me.Label10)
        Me.pnlMain.Controls.Add(Me.Label9)
        Me.pnlMain.Controls.Add(Me.Label8)
        Me.pnlMain.Controls.Add(Me.Label50)
        Me.pnlMain.Controls.Add(Me.Label6)
        Me.pnlMain.Controls.Add(Me.Label7)
        Me.pnlMain.Controls.Add(Me.Label99)
        Me.pnlMain.Controls.Add(Me.Label1)
        Me.pnlMain.Controls.Add(Me.Label5)
        Me.pnlMain.Controls.Add(Me.Label3)
        Me.pnlMain.Controls.Add(Me.pnlFooter)
        Me.pnlMain.Location = New System.Drawing.Point(0, 69)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(900, 694)
        Me.pnlMain.TabIndex = 6239
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(510, 430)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(61, 21)
        Me.Label20.TabIndex = 6257
        Me.Label20.Tag = "h5"
        Me.Label20.Text = "Male %"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(284, 430)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(77, 21)
        Me.Label19.TabIndex = 6256
        Me.Label19.Tag = "h5"
        Me.Label19.Text = "Female %"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label18.Location = New System.Drawing.Point(27, 566)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(159, 20)
        Me.Label18.TabIndex = 6255
        Me.Label18.Tag = "h5"
        Me.Label18.Text = "Fourth (upper) quartile"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label17.Location = New System.Drawing.Point(27, 532)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(98, 20)
        Me.Label17.TabIndex = 6254
        Me.Label17.Tag = "h5"
        Me.Label17.Text = "Third quartile"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label16.Location = New System.Drawing.Point(27, 498)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(113, 20)
        Me.Label16.TabIndex = 6253
        Me.Label16.Tag = "h5"
        Me.Label16.Text = "Second quartile"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label15.Location = New System.Drawing.Point(27, 466)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(142, 20)
        Me.Label15.TabIndex = 6252
        Me.Label15.Tag = "h5"
        Me.Label15.Text = "First (lower) quartile"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(27, 430)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(66, 21)
        Me.Label14.TabIndex = 6251
        Me.Label14.Tag = "h5"
        Me.Label14.Text = "Quartile"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(26, 387)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(419, 28)
        Me.Label13.TabIndex = 6250
        Me.Label13.Tag = "h3"
        Me.Label13.Text = "Proportion of men and women in each quartile"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label12.Location = New System.Drawing.Point(27, 332)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(313, 20)
        Me.Label12.TabIndex = 6249
        Me.Label12.Tag = "h5"
        Me.Label12.Text = "Median gender pay gap in bonus payments is:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label11.Location = New System.Drawing.Point(27, 298)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(300, 20)
        Me.Label11.TabIndex = 6248
        Me.Label11.Tag = ""
        Me.Label11.Text = "Mean gender pay gap in bonus payments is:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label10.Location = New System.Drawing.Point(27, 264)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(324, 20)
        Me.Label10.TabIndex = 6247
        Me.Label10.Tag = "h5"
        Me.Label10.Text = "Proportion of men receiving bonus payments is:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label9.Location = New System.Drawing.Point(27, 230)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(344, 20)
        Me.Label9.TabIndex = 6246
        Me.Label9.Tag = "h5"
        Me.Label9.Text = "Proportion of women receiving bonus payments is:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(26, 191)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 28)
        Me.Label8.TabIndex = 6245
        Me.Label8.Tag = "h3"
        Me.Label8.Text = "Bonus Pay"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label50.Location = New System.Drawing.Point(510, 137)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(185, 20)
        Me.Label50.TabIndex = 6244
        Me.Label50.Tag = "h5"
        Me.Label50.Text = "Median gender pay gap is:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label6.Location = New System.Drawing.Point(510, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(211, 20)
        Me.Label6.TabIndex = 6243
        Me.Label6.Tag = "h5"
        Me.Label6.Text = "Median hourly rate for men is: "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label7.Location = New System.Drawing.Point(510, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(231, 20)
        Me.Label7.TabIndex = 6242
        Me.Label7.Tag = "h5"
        Me.Label7.Text = "Median hourly rate for women is: "
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label99.Location = New System.Drawing.Point(27, 138)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(176, 20)
        Me.Label99.TabIndex = 6241
        Me.Label99.Tag = "h5"
        Me.Label99.Text = "Mean gender pay gap is: "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label1.Location = New System.Drawing.Point(27, 101)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(198, 20)
        Me.Label1.TabIndex = 6240
        Me.Label1.Tag = "h5"
        Me.Label1.Text = "Mean hourly rate for men is: "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label5.Location = New System.Drawing.Point(27, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(218, 20)
        Me.Label5.TabIndex = 6239
        Me.Label5.Tag = "h5"
        Me.Label5.Text = "Mean hourly rate for women is: "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(26, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 28)
        Me.Label3.TabIndex = 6237
        Me.Label3.Tag = "h3"
        Me.Label3.Text = "Base Pay"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnExport)
        Me.pnlFooter.Controls.Add(Me.btnUpdate)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 615)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(900, 79)
        Me.pnlFooter.TabIndex = 6236
        '
        'btnExport
        '
        Me.btnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExport.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnExport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExport.Enabled = False
        Me.btnExport.FlatAppearance.BorderSize = 0
        Me.btnExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExport.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnExport.ForeColor = System.Drawing.Color.White
        Me.btnExport.Location = New System.Drawing.Point(31, 20)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(166, 42)
        Me.btnExport.TabIndex = 15
        Me.btnExport.Tag = "MainAction"
        Me.btnExport.Text = "Export Results"
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUpdate.Enabled = False
        Me.btnUpdate.FlatAppearance.BorderSize = 0
        Me.btnUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdate.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnUpdate.ForeColor = System.Drawing.Color.White
        Me.btnUpdate.Location = New System.Drawing.Point(536, 20)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(166, 42)
        Me.btnUpdate.TabIndex = 14
        Me.btnUpdate.Tag = "MainAction"
        Me.btnUpdate.Text = "More Information"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 1)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(932, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnClose.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnClose.Location = New System.Drawing.Point(727, 20)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(148, 42)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(25, 21)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(199, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Company Name"
        '
        'pnlHeader
        '
        Me.pnlHeader.AutoSize = True
        Me.pnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.pnlHeader.Controls.Add(Me.lblHeaderTitle)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.MinimumSize = New System.Drawing.Size(60, 70)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(900, 70)
        Me.pnlHeader.TabIndex = 6238
        '
        'txtQuartile1Women
        '
        Me.txtQuartile1Women.Location = New System.Drawing.Point(288, 466)
        Me.txtQuartile1Women.Name = "txtQuartile1Women"
        Me.txtQuartile1Women.ReadOnly = True
        Me.txtQuartile1Women.Size = New System.Drawing.Size(73, 20)
        Me.txtQuartile1Women.TabIndex = 6276
        Me.txtQuartile1Women.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQuartile2Women
        '
        Me.txtQuartile2Women.Location = New System.Drawing.Point(288, 500)
        Me.txtQuartile2Women.Name = "txtQuartile2Women"
        Me.txtQuartile2Women.ReadOnly = True
        Me.txtQuartile2Women.Size = New System.Drawing.Size(73, 20)
        Me.txtQuartile2Women.TabIndex = 6277
        Me.txtQuartile2Women.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQuartile3Women
        '
        Me.txtQuartile3Women.Location = New System.Drawing.Point(288, 534)
        Me.txtQuartile3Women.Name = "txtQuartile3Women"
        Me.txtQuartile3Women.ReadOnly = True
        Me.txtQuartile3Women.Size = New System.Drawing.Size(73, 20)
        Me.txtQuartile3Women.TabIndex = 6278
        Me.txtQuartile3Women.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQuartile4Women
        '
        Me.txtQuartile4Women.Location = New System.Drawing.Point(288, 568)
        Me.txtQuartile4Women.Name = "txtQuartile4Women"
        Me.txtQuartile4Women.ReadOnly = True
        Me.txtQuartile4Women.Size = New System.Drawing.Size(73, 20)
        Me.txtQuartile4Women.TabIndex = 6279
        Me.txtQuartile4Women.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(367, 465)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 21)
        Me.Label2.TabIndex = 6280
        Me.Label2.Tag = "h5"
        Me.Label2.Text = "%"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(367, 500)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 21)
        Me.Label4.TabIndex = 6281
        Me.Label4.Tag = "h5"
        Me.Label4.Text = "%"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(367, 534)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(23, 21)
        Me.Label21.TabIndex = 6282
        Me.Label21.Tag = "h5"
        Me.Label21.Text = "%"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(367, 567)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(23, 21)
        Me.Label22.TabIndex = 6283
        Me.Label22.Tag = "h5"
        Me.Label22.Text = "%"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(593, 569)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(23, 21)
        Me.Label23.TabIndex = 6291
        Me.Label23.Tag = "h5"
        Me.Label23.Text = "%"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(593, 536)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(23, 21)
        Me.Label24.TabIndex = 6290
        Me.Label24.Tag = "h5"
        Me.Label24.Text = "%"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(593, 502)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(23, 21)
        Me.Label25.TabIndex = 6289
        Me.Label25.Tag = "h5"
        Me.Label25.Text = "%"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(593, 467)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(23, 21)
        Me.Label26.TabIndex = 6288
        Me.Label26.Tag = "h5"
        Me.Label26.Text = "%"
        '
        'txtQuartile4Men
        '
        Me.txtQuartile4Men.Location = New System.Drawing.Point(514, 570)
        Me.txtQuartile4Men.Name = "txtQuartile4Men"
        Me.txtQuartile4Men.ReadOnly = True
        Me.txtQuartile4Men.Size = New System.Drawing.Size(73, 20)
        Me.txtQuartile4Men.TabIndex = 6287
        Me.txtQuartile4Men.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQuartile3Men
        '
        Me.txtQuartile3Men.Location = New System.Drawing.Point(514, 536)
        Me.txtQuartile3Men.Name = "txtQuartile3Men"
        Me.txtQuartile3Men.ReadOnly = True
        Me.txtQuartile3Men.Size = New System.Drawing.Size(73, 20)
        Me.txtQuartile3Men.TabIndex = 6286
        Me.txtQuartile3Men.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQuartile2Men
        '
        Me.txtQuartile2Men.Location = New System.Drawing.Point(514, 502)
        Me.txtQuartile2Men.Name = "txtQuartile2Men"
        Me.txtQuartile2Men.ReadOnly = True
        Me.txtQuartile2Men.Size = New System.Drawing.Size(73, 20)
        Me.txtQuartile2Men.TabIndex = 6285
        Me.txtQuartile2Men.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQuartile1Men
        '
        Me.txtQuartile1Men.Location = New System.Drawing.Point(514, 468)
        Me.txtQuartile1Men.Name = "txtQuartile1Men"
        Me.txtQuartile1Men.ReadOnly = True
        Me.txtQuartile1Men.Size = New System.Drawing.Size(73, 20)
        Me.txtQuartile1Men.TabIndex = 6284
        Me.txtQuartile1Men.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBonusPayWomen
        '
        Me.txtBonusPayWomen.Location = New System.Drawing.Point(389, 232)
        Me.txtBonusPayWomen.Name = "txtBonusPayWomen"
        Me.txtBonusPayWomen.ReadOnly = True
        Me.txtBonusPayWomen.Size = New System.Drawing.Size(73, 20)
        Me.txtBonusPayWomen.TabIndex = 6292
        Me.txtBonusPayWomen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBonusPayMen
        '
        Me.txtBonusPayMen.Location = New System.Drawing.Point(389, 266)
        Me.txtBonusPayMen.Name = "txtBonusPayMen"
        Me.txtBonusPayMen.ReadOnly = True
        Me.txtBonusPayMen.Size = New System.Drawing.Size(73, 20)
        Me.txtBonusPayMen.TabIndex = 6293
        Me.txtBonusPayMen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBonusPayMean
        '
        Me.txtBonusPayMean.Location = New System.Drawing.Point(389, 300)
        Me.txtBonusPayMean.Name = "txtBonusPayMean"
        Me.txtBonusPayMean.ReadOnly = True
        Me.txtBonusPayMean.Size = New System.Drawing.Size(73, 20)
        Me.txtBonusPayMean.TabIndex = 6294
        Me.txtBonusPayMean.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBonusPayMedian
        '
        Me.txtBonusPayMedian.Location = New System.Drawing.Point(389, 334)
        Me.txtBonusPayMedian.Name = "txtBonusPayMedian"
        Me.txtBonusPayMedian.ReadOnly = True
        Me.txtBonusPayMedian.Size = New System.Drawing.Size(73, 20)
        Me.txtBonusPayMedian.TabIndex = 6295
        Me.txtBonusPayMedian.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(468, 333)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(23, 21)
        Me.Label27.TabIndex = 6299
        Me.Label27.Tag = "h5"
        Me.Label27.Text = "%"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(468, 300)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(23, 21)
        Me.Label28.TabIndex = 6298
        Me.Label28.Tag = "h5"
        Me.Label28.Text = "%"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(468, 266)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(23, 21)
        Me.Label29.TabIndex = 6297
        Me.Label29.Tag = "h5"
        Me.Label29.Text = "%"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(468, 232)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(23, 21)
        Me.Label30.TabIndex = 6296
        Me.Label30.Tag = "h5"
        Me.Label30.Text = "%"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(851, 138)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(23, 21)
        Me.Label31.TabIndex = 6301
        Me.Label31.Tag = "h5"
        Me.Label31.Text = "%"
        '
        'txtBasePayMedianGenderPayGap
        '
        Me.txtBasePayMedianGenderPayGap.Location = New System.Drawing.Point(772, 138)
        Me.txtBasePayMedianGenderPayGap.Name = "txtBasePayMedianGenderPayGap"
        Me.txtBasePayMedianGenderPayGap.ReadOnly = True
        Me.txtBasePayMedianGenderPayGap.Size = New System.Drawing.Size(73, 20)
        Me.txtBasePayMedianGenderPayGap.TabIndex = 6300
        Me.txtBasePayMedianGenderPayGap.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(357, 137)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(23, 21)
        Me.Label32.TabIndex = 6303
        Me.Label32.Tag = "h5"
        Me.Label32.Text = "%"
        '
        'txtBasePayMeanGenderPayGap
        '
        Me.txtBasePayMeanGenderPayGap.Location = New System.Drawing.Point(278, 137)
        Me.txtBasePayMeanGenderPayGap.Name = "txtBasePayMeanGenderPayGap"
        Me.txtBasePayMeanGenderPayGap.ReadOnly = True
        Me.txtBasePayMeanGenderPayGap.Size = New System.Drawing.Size(73, 20)
        Me.txtBasePayMeanGenderPayGap.TabIndex = 6302
        Me.txtBasePayMeanGenderPayGap.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBasePayMeanHourlyRateForMen
        '
        Me.txtBasePayMeanHourlyRateForMen.Location = New System.Drawing.Point(280, 102)
        Me.txtBasePayMeanHourlyRateForMen.Name = "txtBasePayMeanHourlyRateForMen"
        Me.txtBasePayMeanHourlyRateForMen.ReadOnly = True
        Me.txtBasePayMeanHourlyRateForMen.Size = New System.Drawing.Size(73, 20)
        Me.txtBasePayMeanHourlyRateForMen.TabIndex = 6304
        Me.txtBasePayMeanHourlyRateForMen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBasePayMeanHourlyRateForWomen
        '
        Me.txtBasePayMeanHourlyRateForWomen.Location = New System.Drawing.Point(280, 66)
        Me.txtBasePayMeanHourlyRateForWomen.Name = "txtBasePayMeanHourlyRateForWomen"
        Me.txtBasePayMeanHourlyRateForWomen.ReadOnly = True
        Me.txtBasePayMeanHourlyRateForWomen.Size = New System.Drawing.Size(73, 20)
        Me.txtBasePayMeanHourlyRateForWomen.TabIndex = 6305
        Me.txtBasePayMeanHourlyRateForWomen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBasePayMedianHourlyRateForMen
        '
        Me.txtBasePayMedianHourlyRateForMen.Location = New System.Drawing.Point(772, 103)
        Me.txtBasePayMedianHourlyRateForMen.Name = "txtBasePayMedianHourlyRateForMen"
        Me.txtBasePayMedianHourlyRateForMen.ReadOnly = True
        Me.txtBasePayMedianHourlyRateForMen.Size = New System.Drawing.Size(73, 20)
        Me.txtBasePayMedianHourlyRateForMen.TabIndex = 6306
        Me.txtBasePayMedianHourlyRateForMen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBasePayMedianHourlyRateForWomen
        '
        Me.txtBasePayMedianHourlyRateForWomen.Location = New System.Drawing.Point(772, 65)
        Me.txtBasePayMedianHourlyRateForWomen.Name = "txtBasePayMedianHourlyRateForWomen"
        Me.txtBasePayMedianHourlyRateForWomen.ReadOnly = True
        Me.txtBasePayMedianHourlyRateForWomen.Size = New System.Drawing.Size(73, 20)
        Me.txtBasePayMedianHourlyRateForWomen.TabIndex = 6307
        Me.txtBasePayMedianHourlyRateForWomen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(255, 66)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(19, 21)
        Me.Label33.TabIndex = 6308
        Me.Label33.Tag = "h5"
        Me.Label33.Text = "£"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(255, 103)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(19, 21)
        Me.Label34.TabIndex = 6309
        Me.Label34.Tag = "h5"
        Me.Label34.Text = "£"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(747, 103)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(19, 21)
        Me.Label35.TabIndex = 6311
        Me.Label35.Tag = "h5"
        Me.Label35.Text = "£"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(747, 65)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(19, 21)
        Me.Label36.TabIndex = 6310
        Me.Label36.Tag = "h5"
        Me.Label36.Text = "£"
        '
        'frmGenderPayGapResults
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 760)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "frmGenderPayGapResults"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Gender Pay Gap Results"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents btnUpdate As System.Windows.Forms.Button
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Private WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents txtQuartile4Women As System.Windows.Forms.TextBox
    Friend WithEvents txtQuartile3Women As System.Windows.Forms.TextBox
    Friend WithEvents txtQuartile2Women As System.Windows.Forms.TextBox
    Friend WithEvents txtQuartile1Women As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtQuartile4Men As System.Windows.Forms.TextBox
    Friend WithEvents txtQuartile3Men As System.Windows.Forms.TextBox
    Friend WithEvents txtQuartile2Men As System.Windows.Forms.TextBox
    Friend WithEvents txtQuartile1Men As System.Windows.Forms.TextBox
    Friend WithEvents txtBonusPayMedian As System.Windows.Forms.TextBox
    Friend WithEvents txtBonusPayMean As System.Windows.Forms.TextBox
    Friend WithEvents txtBonusPayMen As System.Windows.Forms.TextBox
    Friend WithEvents txtBonusPayWomen As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtBasePayMeanGenderPayGap As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtBasePayMedianGenderPayGap As System.Windows.Forms.TextBox
    Friend WithEvents txtBasePayMedianHourlyRateForMen As System.Windows.Forms.TextBox
    Friend WithEvents txtBasePayMeanHourlyRateForWomen As System.Windows.Forms.TextBox
    Friend WithEvents txtBasePayMeanHourlyRateForMen As System.Windows.Forms.TextBox
    Friend WithEvents txtBasePayMedianHourlyRateForWomen As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
End Class
