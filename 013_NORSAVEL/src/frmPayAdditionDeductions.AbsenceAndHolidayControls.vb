#Region "Imports"

Imports VELRERIX.clsL_PayAdditionDeduction
Imports NORSAVEL.modApplicationSettings
Imports NORSAVEL.modDate
Imports NORSAVEL.modEarningsCalculation
Imports BRASAVEL.clsBL_PayAdditionDeduction
Imports BRASAVEL.clsBL_PaySplit
Imports BRASAVEL.clsBL_Common
Imports DORVAVO.clsDL_PayAdditionDeduction
Imports DORVAVO.clsDL_PaySplit
Imports DORVAVO.clsDL_ProcessManagement
Imports DORVAVO.clsDL_Common
Imports NORSAVEL.modPay
Imports System.Math
Imports GalneRen1718

#End Region

#Region "frmPayAdditionDeductions"

Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_6, CType(6, Short))
        Me._lblFormLabel_6.Location = New System.Drawing.Point(258, 26)
        Me._lblFormLabel_6.Name = "_lblFormLabel_6"
        Me._lblFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_6.Size = New System.Drawing.Size(27, 14)
        Me._lblFormLabel_6.TabIndex = 133
        Me._lblFormLabel_6.Text = "Hol"
        '
        '_tabPayAdditionDeduction_TabPage2
        '
        Me._tabPayAdditionDeduction_TabPage2.Controls.Add(Me.Frame1)
        Me._tabPayAdditionDeduction_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._tabPayAdditionDeduction_TabPage2.Name = "_tabPayAdditionDeduction_TabPage2"
        Me._tabPayAdditionDeduction_TabPage2.Size = New System.Drawing.Size(808, 399)
        Me._tabPayAdditionDeduction_TabPage2.TabIndex = 2
        Me._tabPayAdditionDeduction_TabPage2.Text = "AEOs"
        Me._tabPayAdditionDeduction_TabPage2.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Frame1.Controls.Add(Me.txtCFPER)
        Me.Frame1.Controls.Add(Me.txtCFDeficit)
        Me.Frame1.Controls.Add(Me.txtOrderType)
        Me.Frame1.Controls.Add(Me.TxtAEOAmount)
        Me.Frame1.Controls.Add(Me.lvwAEO)
        Me.Frame1.Controls.Add(Me._lblFormLabel_34)
        Me.Frame1.Controls.Add(Me._lblFormLabel_33)
        Me.Frame1.Controls.Add(Me._lblFormLabel_14)
        Me.Frame1.Controls.Add(Me._lblFormLabel_13)
        Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 24)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(657, 331)
        Me.Frame1.TabIndex = 88
        '
        'lvwAEO
        '
        Me.lvwAEO.BackColor = System.Drawing.SystemColors.Window
        Me.lvwAEO.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwAEO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwAEO.HideSelection = False
        Me.lvwAEO.LabelWrap = False
        Me.lvwAEO.LargeImageList = Me.ilsIcons
        Me.lvwAEO.Location = New System.Drawing.Point(10, 48)
        Me.lvwAEO.Name = "lvwAEO"
        Me.lvwAEO.Size = New System.Drawing.Size(641, 227)
        Me.lvwAEO.SmallImageList = Me.ilsIcons
        Me.lvwAEO.TabIndex = 29
        Me.lvwAEO.UseCompatibleStateImageBehavior = False
        '
        '_lblFormLabel_34
        '
        Me._lblFormLabel_34.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_34.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_34.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_34, CType(34, Short))
        Me._lblFormLabel_34.Location = New System.Drawing.Point(392, 30)
        Me._lblFormLabel_34.Name = "_lblFormLabel_34"
        Me._lblFormLabel_34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_34.Size = New System.Drawing.Size(97, 19)
        Me._lblFormLabel_34.TabIndex = 92
        Me._lblFormLabel_34.Text = "CF Deficit Amount"
        '
        '_lblFormLabel_33
        '
        Me._lblFormLabel_33.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_33.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_33.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_33, CType(33, Short))
        Me._lblFormLabel_33.Location = New System.Drawing.Point(262, 30)
        Me._lblFormLabel_33.Name = "_lblFormLabel_33"
        Me._lblFormLabel_33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_33.Size = New System.Drawing.Size(97, 19)
        Me._lblFormLabel_33.TabIndex = 91
        Me._lblFormLabel_33.Text = "Amount"
        '
        '_lblFormLabel_14
        '
        Me._lblFormLabel_14.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_14, CType(14, Short))
        Me._lblFormLabel_14.Location = New System.Drawing.Point(16, 30)
        Me._lblFormLabel_14.Name = "_lblFormLabel_14"
        Me._lblFormLabel_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_14.Size = New System.Drawing.Size(129, 19)
        Me._lblFormLabel_14.TabIndex = 90
        Me._lblFormLabel_14.Text = "Order Type"
        '
        '_lblFormLabel_13
        '
        Me._lblFormLabel_13.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_13, CType(13, Short))
        Me._lblFormLabel_13.Location = New System.Drawing.Point(520, 30)
        Me._lblFormLabel_13.Name = "_lblFormLabel_13"
        Me._lblFormLabel_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_13.Size = New System.Drawing.Size(105, 19)
        Me._lblFormLabel_13.TabIndex = 89
        Me._lblFormLabel_13.Text = "CF PER Amount"
        '
        '_tabPayAdditionDeduction_TabPage3
        '
        Me._tabPayAdditionDeduction_TabPage3.Controls.Add(Me.fraAbsenceRecording)
        Me._tabPayAdditionDeduction_TabPage3.Controls.Add(Me.fraSSP)
        Me._tabPayAdditionDeduction_TabPage3.Location = New System.Drawing.Point(4, 22)
        Me._tabPayAdditionDeduction_TabPage3.Name = "_tabPayAdditionDeduction_TabPage3"
        Me._tabPayAdditionDeduction_TabPage3.Size = New System.Drawing.Size(808, 399)
        Me._tabPayAdditionDeduction_TabPage3.TabIndex = 3
        Me._tabPayAdditionDeduction_TabPage3.Text = "Absence Recording"
        Me._tabPayAdditionDeduction_TabPage3.UseVisualStyleBackColor = True
        '
        'fraAbsenceRecording
        '
        Me.fraAbsenceRecording.BackColor = System.Drawing.SystemColors.Control
        Me.fraAbsenceRecording.Controls.Add(Me.cmdPartnersInfo)
        Me.fraAbsenceRecording.Controls.Add(Me.fraShPPDetails)
        Me.fraAbsenceRecording.Controls.Add(Me.fraKITDays)
        Me.fraAbsenceRecording.Controls.Add(Me.fraListView)
        Me.fraAbsenceRecording.Controls.Add(Me.fraSSPDays)
        Me.fraAbsenceRecording.Controls.Add(Me.fraBasicAdjustment)
        Me.fraAbsenceRecording.Controls.Add(Me.fraHolidays)
        Me.fraAbsenceRecording.Controls.Add(Me.fraTotalsForPayPeriod)
        Me.fraAbsenceRecording.Controls.Add(Me.cmdSaveAbsence)
        Me.fraAbsenceRecording.Controls.Add(Me.cmdUndoAbsence)
        Me.fraAbsenceRecording.Controls.Add(Me.cmdDeleteAbsence)
        Me.fraAbsenceRecording.Controls.Add(Me.cmdAddNewAbsence)
        Me.fraAbsenceRecording.Controls.Add(Me.fraSPPDetails)
        Me.fraAbsenceRecording.Controls.Add(Me.fraSSPDetails)
        Me.fraAbsenceRecording.Controls.Add(Me.fraSMPDetails)
        Me.fraAbsenceRecording.Controls.Add(Me.fraSAPDetails)
        Me.fraAbsenceRecording.Controls.Add(Me.fraASPPDetails)
        Me.fraAbsenceRecording.Controls.Add(Me.fraAbsenceDetails)
        Me.fraAbsenceRecording.Controls.Add(Me.fraQualifyingDays)
        Me.fraAbsenceRecording.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraAbsenceRecording.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAbsenceRecording.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAbsenceRecording.Location = New System.Drawing.Point(16, 32)
        Me.fraAbsenceRecording.Name = "fraAbsenceRecording"
        Me.fraAbsenceRecording.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAbsenceRecording.Size = New System.Drawing.Size(792, 364)
        Me.fraAbsenceRecording.TabIndex = 93
        Me.fraAbsenceRecording.TabStop = True
        '
        'cmdPartnersInfo
        '
        Me.cmdPartnersInfo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPartnersInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPartnersInfo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPartnersInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPartnersInfo.Location = New System.Drawing.Point(295, 312)
        Me.cmdPartnersInfo.Name = "cmdPartnersInfo"
        Me.cmdPartnersInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPartnersInfo.Size = New System.Drawing.Size(98, 40)
        Me.cmdPartnersInfo.TabIndex = 238
        Me.cmdPartnersInfo.Text = "&Partner's Information"
        Me.cmdPartnersInfo.UseVisualStyleBackColor = False
        Me.cmdPartnersInfo.Visible = False
        '
        'fraShPPDetails
        '
        Me.fraShPPDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fraShPPDetails.Controls.Add(Me.txtAverageWeeklySharedPL)
        Me.fraShPPDetails.Controls.Add(Me.Label23)
        Me.fraShPPDetails.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraShPPDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraShPPDetails.Location = New System.Drawing.Point(16, 248)
        Me.fraShPPDetails.Name = "fraShPPDetails"
        Me.fraShPPDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraShPPDetails.Size = New System.Drawing.Size(313, 57)
        Me.fraShPPDetails.TabIndex = 237
        Me.fraShPPDetails.TabStop = False
        Me.fraShPPDetails.Text = "ShPP Details for Pay Period"
        '
        'txtAverageWeeklySharedPL
        '
        Me.txtAverageWeeklySharedPL.AcceptsReturn = True
        Me.txtAverageWeeklySharedPL.BackColor = System.Drawing.SystemColors.Window
        Me.txtAverageWeeklySharedPL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAverageWeeklySharedPL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAverageWeeklySharedPL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAverageWeeklySharedPL.Location = New System.Drawing.Point(208, 24)
        Me.txtAverageWeeklySharedPL.MaxLength = 10
        Me.txtAverageWeeklySharedPL.Name = "txtAverageWeeklySharedPL"
        Me.txtAverageWeeklySharedPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAverageWeeklySharedPL.Size = New System.Drawing.Size(89, 20)
        Me.txtAverageWeeklySharedPL.TabIndex = 63
        Me.txtAverageWeeklySharedPL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(16, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(137, 33)
        Me.Label23.TabIndex = 108
        Me.Label23.Text = "Average Weekly Earnings at Qualifying Week:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fraKITDays
        '
        Me.fraKITDays.Controls.Add(Me.txtThisPeriodSplitDays)
        Me.fraKITDays.Controls.Add(Me.Label4)
        Me.fraKITDays.Controls.Add(Me.txtBFSplitDays)
        Me.fraKITDays.Controls.Add(Me.txtThisPeriodKITDays)
        Me.fraKITDays.Controls.Add(Me.Label3)
        Me.fraKITDays.Controls.Add(Me.txtBFKITDays)
        Me.fraKITDays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraKITDays.Location = New System.Drawing.Point(352, 176)
        Me.fraKITDays.Name = "fraKITDays"
        Me.fraKITDays.Size = New System.Drawing.Size(281, 54)
        Me.fraKITDays.TabIndex = 3
        Me.fraKITDays.TabStop = False
        Me.fraKITDays.Text = "KIT Days"
        '
        'txtThisPeriodSplitDays
        '
        Me.txtThisPeriodSplitDays.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtThisPeriodSplitDays.Location = New System.Drawing.Point(207, 18)
        Me.txtThisPeriodSplitDays.MaxLength = 1
        Me.txtThisPeriodSplitDays.Name = "txtThisPeriodSplitDays"
        Me.txtThisPeriodSplitDays.Size = New System.Drawing.Size(63, 20)
        Me.txtThisPeriodSplitDays.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(135, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(mlng_FEMALE_RETIRING_AGE, 14)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "This Period"
        '
        'txtBFSplitDays
        '
        Me.txtBFSplitDays.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBFSplitDays.Enabled = False
        Me.txtBFSplitDays.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBFSplitDays.Location = New System.Drawing.Point(55, 20)
        Me.txtBFSplitDays.MaxLength = 2
        Me.txtBFSplitDays.Name = "txtBFSplitDays"
        Me.txtBFSplitDays.Size = New System.Drawing.Size(63, 20)
        Me.txtBFSplitDays.TabIndex = 4
        '
        'txtThisPeriodKITDays
        '
        Me.txtThisPeriodKITDays.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtThisPeriodKITDays.Location = New System.Drawing.Point(201, 19)
        Me.txtThisPeriodKITDays.MaxLength = 1
        Me.txtThisPeriodKITDays.Name = "txtThisPeriodKITDays"
        Me.txtThisPeriodKITDays.Size = New System.Drawing.Size(63, 20)
        Me.txtThisPeriodKITDays.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(21, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 14)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "B/F"
        '
        'txtBFKITDays
        '
        Me.txtBFKITDays.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBFKITDays.Enabled = False
        Me.txtBFKITDays.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBFKITDays.Location = New System.Drawing.Point(50, 20)
        Me.txtBFKITDays.MaxLength = 2
        Me.txtBFKITDays.Name = "txtBFKITDays"
        Me.txtBFKITDays.Size = New System.Drawing.Size(63, 20)
        Me.txtBFKITDays.TabIndex = 0
        '
        'fraListView
        '
        Me.fraListView.BackColor = System.Drawing.SystemColors.Control
        Me.fraListView.Controls.Add(Me.cboAbsences)
        Me.fraListView.Controls.Add(Me.txtAbsenceAmount)
        Me.fraListView.Controls.Add(Me.lvwAbsences)
        Me.fraListView.Controls.Add(Me.mecEndDate)
        Me.fraListView.Controls.Add(Me.mecStartDate)
        Me.fraListView.Controls.Add(Me.lblAbsenceType)
        Me.fraListView.Controls.Add(Me.lblStartDate)
        Me.fraListView.Controls.Add(Me.lblEndDate)
        Me.fraListView.Controls.Add(Me.lblAbsenceAmount)
        Me.fraListView.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraListView.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraListView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraListView.Location = New System.Drawing.Point(0, 8)
        Me.fraListView.Name = "fraListView"
        Me.fraListView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraListView.Size = New System.Drawing.Size(345, 160)
        Me.fraListView.TabIndex = 235
        Me.fraListView.Text = "Frame2"
        '
        'cboAbsences
        '
        Me.cboAbsences.BackColor = System.Drawing.SystemColors.Window
        Me.cboAbsences.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAbsences.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAbsences.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAbsences.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAbsences.Location = New System.Drawing.Point(8, 136)
        Me.cboAbsences.Name = "cboAbsences"
        Me.cboAbsences.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAbsences.Size = New System.Drawing.Size(89, 22)
        Me.cboAbsences.TabIndex = 35
        '
        'txtAbsenceAmount
        '
        Me.txtAbsenceAmount.AcceptsReturn = True
        Me.txtAbsenceAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtAbsenceAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAbsenceAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAbsenceAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAbsenceAmount.Location = New System.Drawing.Point(272, 136)
        Me.txtAbsenceAmount.MaxLength = 10
        Me.txtAbsenceAmount.Name = "txtAbsenceAmount"
        Me.txtAbsenceAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAbsenceAmount.Size = New System.Drawing.Size(49, 20)
        Me.txtAbsenceAmount.TabIndex = 38
        Me.txtAbsenceAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lvwAbsences
        '
        Me.lvwAbsences.BackColor = System.Drawing.SystemColors.Window
        Me.lvwAbsences.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwAbsences.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwAbsences.Location = New System.Drawing.Point(8, 32)
        Me.lvwAbsences.Name = "lvwAbsences"
        Me.lvwAbsences.Size = New System.Drawing.Size(329, 97)
        Me.lvwAbsences.TabIndex = 34
        Me.lvwAbsences.UseCompatibleStateImageBehavior = False
        '
        'mecEndDate
        '
        Me.mecEndDate.AllowPromptAsInput = False
        Me.mecEndDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecEndDate.Location = New System.Drawing.Point(184, 136)
        Me.mecEndDate.Mask = mstr_DATE_MASK
        Me.mecEndDate.Name = "mecEndDate"
        Me.mecEndDate.Size = New System.Drawing.Size(73, 20)
        Me.mecEndDate.TabIndex = 37
        '
        'mecStartDate
        '
        Me.mecStartDate.AllowPromptAsInput = False
        Me.mecStartDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecStartDate.Location = New System.Drawing.Point(104, 136)
        Me.mecStartDate.Mask = mstr_DATE_MASK
        Me.mecStartDate.Name = "mecStartDate"
        Me.mecStartDate.Size = New System.Drawing.Size(73, 20)
        Me.mecStartDate.TabIndex = 36
        '
        'lblAbsenceType
        '
        Me.lblAbsenceType.BackColor = System.Drawing.SystemColors.Control
        Me.lblAbsenceType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAbsenceType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAbsenceType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAbsenceType.Location = New System.Drawing.Point(8, 16)
        Me.lblAbsenceType.Name = "lblAbsenceType"
        Me.lblAbsenceType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAbsenceType.Size = New System.Drawing.Size(89, 17)
        Me.lblAbsenceType.TabIndex = 239
        Me.lblAbsenceType.Text = "Absence Type"
        '
        'lblStartDate
        '
        Me.lblStartDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblStartDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStartDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStartDate.Location = New System.Drawing.Point(112, 16)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStartDate.Size = New System.Drawing.Size(73, 17)
        Me.lblStartDate.TabIndex = 238
        Me.lblStartDate.Text = "Start Date"
        Me.lblStartDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblEndDate
        '
        Me.lblEndDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblEndDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEndDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEndDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEndDate.Location = New System.Drawing.Point(192, 16)
        Me.lblEndDate.Name = "lblEndDate"
        Me.lblEndDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEndDate.Size = New System.Drawing.Size(73, 17)
        Me.lblEndDate.TabIndex = 237
        Me.lblEndDate.Text = "End Date"
        Me.lblEndDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblAbsenceAmount
        '
        Me.lblAbsenceAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblAbsenceAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAbsenceAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAbsenceAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAbsenceAmount.Location = New System.Drawing.Point(272, 16)
        Me.lblAbsenceAmount.Name = "lblAbsenceAmount"
        Me.lblAbsenceAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAbsenceAmount.Size = New System.Drawing.Size(45, 17)
        Me.lblAbsenceAmount.TabIndex = 236
        Me.lblAbsenceAmount.Text = "Amount"
        Me.lblAbsenceAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fraSSPDays
        '
        Me.fraSSPDays.BackColor = System.Drawing.SystemColors.Control
        Me.fraSSPDays.Controls.Add(Me.txtSSPTotal)
        Me.fraSSPDays.Controls.Add(Me.cmdCalculateSSPFromDays)
        Me.fraSSPDays.Controls.Add(Me.txtSSPDays)
        Me.fraSSPDays.Controls.Add(Me._lblFormLabel_43)
        Me.fraSSPDays.Controls.Add(Me._lblFormLabel_44)
        Me.fraSSPDays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSSPDays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSSPDays.Location = New System.Drawing.Point(368, 90)
        Me.fraSSPDays.Name = "fraSSPDays"
        Me.fraSSPDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSSPDays.Size = New System.Drawing.Size(217, 73)
        Me.fraSSPDays.TabIndex = 209
        Me.fraSSPDays.TabStop = False
        '
        'txtSSPTotal
        '
        Me.txtSSPTotal.AcceptsReturn = True
        Me.txtSSPTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtSSPTotal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSSPTotal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSSPTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSSPTotal.Location = New System.Drawing.Point(40, 8)
        Me.txtSSPTotal.MaxLength = 10
        Me.txtSSPTotal.Name = "txtSSPTotal"
        Me.txtSSPTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSSPTotal.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 20)
        Me.txtSSPTotal.TabIndex = 62
        Me.txtSSPTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdCalculateSSPFromDays
        '
        Me.cmdCalculateSSPFromDays.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCalculateSSPFromDays.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalculateSSPFromDays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalculateSSPFromDays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalculateSSPFromDays.Location = New System.Drawing.Point(120, 8)
        Me.cmdCalculateSSPFromDays.Name = "cmdCalculateSSPFromDays"
        Me.cmdCalculateSSPFromDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCalculateSSPFromDays.Size = New System.Drawing.Size(81, 59)
        Me.cmdCalculateSSPFromDays.TabIndex = mlng_MALE_RETIRING_AGE
        Me.cmdCalculateSSPFromDays.Text = "&Calculate SSP from days"
        Me.cmdCalculateSSPFromDays.UseVisualStyleBackColor = False
        '
        'txtSSPDays
        '
        Me.txtSSPDays.AcceptsReturn = True
        Me.txtSSPDays.BackColor = System.Drawing.SystemColors.Window
        Me.txtSSPDays.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSSPDays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSSPDays.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSSPDays.Location = New System.Drawing.Point(72, 40)
        Me.txtSSPDays.MaxLength = 3
        Me.txtSSPDays.Name = "txtSSPDays"
        Me.txtSSPDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSSPDays.Size = New System.Drawing.Size(33, 20)
        Me.txtSSPDays.TabIndex = 63
        Me.txtSSPDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblFormLabel_43
        '
        Me._lblFormLabel_43.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_43.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_43.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_43, CType(43, Short))
        Me._lblFormLabel_43.Location = New System.Drawing.Point(8, 8)
        Me._lblFormLabel_43.Name = "_lblFormLabel_43"
        Me._lblFormLabel_43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_43.Size = New System.Drawing.Size(29, 17)
        Me._lblFormLabel_43.TabIndex = 212
        Me._lblFormLabel_43.Text = "SSP"
        '
        '_lblFormLabel_44
        '
        Me._lblFormLabel_44.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_44.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_44.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_44, CType(44, Short))
        Me._lblFormLabel_44.Location = New System.Drawing.Point(8, 40)
        Me._lblFormLabel_44.Name = "_lblFormLabel_44"
        Me._lblFormLabel_44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_44.Size = New System.Drawing.Size(57, 17)
        Me._lblFormLabel_44.TabIndex = 210
        Me._lblFormLabel_44.Text = "SSP Days:"
        '
        'fraBasicAdjustment
        '
        Me.fraBasicAdjustment.BackColor = System.Drawing.SystemColors.Control
        Me.fraBasicAdjustment.Controls.Add(Me._optBasicAdjustment_0)
        Me.fraBasicAdjustment.Controls.Add(Me._optBasicAdjustment_1)
        Me.fraBasicAdjustment.Controls.Add(Me._optBasicAdjustment_2)
        Me.fraBasicAdjustment.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBasicAdjustment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBasicAdjustment.Location = New System.Drawing.Point(351, 233)
        Me.fraBasicAdjustment.Name = "fraBasicAdjustment"
        Me.fraBasicAdjustment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBasicAdjustment.Size = New System.Drawing.Size(281, 73)
        Me.fraBasicAdjustment.TabIndex = 203
        Me.fraBasicAdjustment.TabStop = False
        Me.fraBasicAdjustment.Text = "Basic Pay Adjustment"
        '
        '_optBasicAdjustment_0
        '
        Me._optBasicAdjustment_0.BackColor = System.Drawing.SystemColors.Control
        Me._optBasicAdjustment_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBasicAdjustment_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBasicAdjustment_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBasicAdjustment.SetIndex(Me._optBasicAdjustment_0, CType(0, Short))
        Me._optBasicAdjustment_0.Location = New System.Drawing.Point(8, 16)
        Me._optBasicAdjustment_0.Name = "_optBasicAdjustment_0"
        Me._optBasicAdjustment_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBasicAdjustment_0.Size = New System.Drawing.Size(270, 16)
        Me._optBasicAdjustment_0.TabIndex = 66
        Me._optBasicAdjustment_0.TabStop = True
        Me._optBasicAdjustment_0.Text = "Reduce Standard Basic Pay by Statutory Pay"
        Me._optBasicAdjustment_0.UseVisualStyleBackColor = False
        '
        '_optBasicAdjustment_1
        '
        Me._optBasicAdjustment_1.BackColor = System.Drawing.SystemColors.Control
        Me._optBasicAdjustment_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBasicAdjustment_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBasicAdjustment_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBasicAdjustment.SetIndex(Me._optBasicAdjustment_1, CType(1, Short))
        Me._optBasicAdjustment_1.Location = New System.Drawing.Point(8, 32)
        Me._optBasicAdjustment_1.Name = "_optBasicAdjustment_1"
        Me._optBasicAdjustment_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBasicAdjustment_1.Size = New System.Drawing.Size(225, 17)
        Me._optBasicAdjustment_1.TabIndex = 67
        Me._optBasicAdjustment_1.TabStop = True
        Me._optBasicAdjustment_1.Text = "Do not pay Basic Pay"
        Me._optBasicAdjustment_1.UseVisualStyleBackColor = False
        '
        '_optBasicAdjustment_2
        '
        Me._optBasicAdjustment_2.BackColor = System.Drawing.SystemColors.Control
        Me._optBasicAdjustment_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBasicAdjustment_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBasicAdjustment_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBasicAdjustment.SetIndex(Me._optBasicAdjustment_2, CType(2, Short))
        Me._optBasicAdjustment_2.Location = New System.Drawing.Point(8, 48)
        Me._optBasicAdjustment_2.Name = "_optBasicAdjustment_2"
        Me._optBasicAdjustment_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBasicAdjustment_2.Size = New System.Drawing.Size(209, 17)
        Me._optBasicAdjustment_2.TabIndex = 68
        Me._optBasicAdjustment_2.TabStop = True
        Me._optBasicAdjustment_2.Text = "Pay Basic Pay as entered"
        Me._optBasicAdjustment_2.UseVisualStyleBackColor = False
        '
        'fraHolidays
        '
        Me.fraHolidays.BackColor = System.Drawing.SystemColors.Control
        Me.fraHolidays.Controls.Add(Me.lblReleaseHol)
        Me.fraHolidays.Controls.Add(Me.chkReleaseHolCredits)
        Me.fraHolidays.Controls.Add(Me.txtHolCreditsAdjustment)
        Me.fraHolidays.Controls.Add(Me.txtHolPayCreditsBalance)
        Me.fraHolidays.Controls.Add(Me.txtHolidayGPPer)
        Me.fraHolidays.Controls.Add(Me.txtHolidayTaken)
        Me.fraHolidays.Controls.Add(Me.txtHolPayCreditTaken)
        Me.fraHolidays.Controls.Add(Me.lblHolCreditsAdj)
        Me.fraHolidays.Controls.Add(Me.lblHolPayCreditsRemaining)
        Me.fraHolidays.Controls.Add(Me.lblHolidayGPPer)
        Me.fraHolidays.Controls.Add(Me.lblHolidayHoursDays)
        Me.fraHolidays.Controls.Add(Me.lblHolidayTaken)
        Me.fraHolidays.Controls.Add(Me.lblHolPayCreditTaken)
        Me.fraHolidays.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraHolidays.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraHolidays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraHolidays.Location = New System.Drawing.Point(4, 170)
        Me.fraHolidays.Name = "fraHolidays"
        Me.fraHolidays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraHolidays.Size = New System.Drawing.Size(341, 130)
        Me.fraHolidays.TabIndex = 39
        Me.fraHolidays.TabStop = True
        Me.fraHolidays.Text = "Holiday Credits"
        '
        'lblReleaseHol
        '
        Me.lblReleaseHol.AutoSize = True
        Me.lblReleaseHol.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReleaseHol.Location = New System.Drawing.Point(0, 104)
        Me.lblReleaseHol.Name = "lblReleaseHol"
        Me.lblReleaseHol.Size = New System.Drawing.Size(238, 14)
        Me.lblReleaseHol.TabIndex = 210
        Me.lblReleaseHol.Text = "Release all holiday credits (including this period)"
        Me.lblReleaseHol.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkReleaseHolCredits
        '
        Me.chkReleaseHolCredits.AutoSize = True
        Me.chkReleaseHolCredits.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReleaseHolCredits.Location = New System.Drawing.Point(245, 105)
        Me.chkReleaseHolCredits.Name = "chkReleaseHolCredits"
        Me.chkReleaseHolCredits.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkReleaseHolCredits.Size = New System.Drawing.Size(15, 14)
        Me.chkReleaseHolCredits.TabIndex = 209
        Me.chkReleaseHolCredits.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkReleaseHolCredits.UseVisualStyleBackColor = True
        '
        'txtHolCreditsAdjustment
        '
        Me.txtHolCreditsAdjustment.AcceptsReturn = True
        Me.txtHolCreditsAdjustment.BackColor = System.Drawing.SystemColors.Window
        Me.txtHolCreditsAdjustment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHolCreditsAdjustment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHolCreditsAdjustment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHolCreditsAdjustment.Location = New System.Drawing.Point(229, 40)
        Me.txtHolCreditsAdjustment.MaxLength = 9
        Me.txtHolCreditsAdjustment.Name = "txtHolCreditsAdjustment"
        Me.txtHolCreditsAdjustment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHolCreditsAdjustment.Size = New System.Drawing.Size(49, 20)
        Me.txtHolCreditsAdjustment.TabIndex = 43
        Me.txtHolCreditsAdjustment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHolPayCreditsBalance
        '
        Me.txtHolPayCreditsBalance.AcceptsReturn = True
        Me.txtHolPayCreditsBalance.BackColor = System.Drawing.SystemColors.Window
        Me.txtHolPayCreditsBalance.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHolPayCreditsBalance.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHolPayCreditsBalance.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHolPayCreditsBalance.Location = New System.Drawing.Point(229, 80)
        Me.txtHolPayCreditsBalance.MaxLength = 9
        Me.txtHolPayCreditsBalance.Name = "txtHolPayCreditsBalance"
        Me.txtHolPayCreditsBalance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHolPayCreditsBalance.Size = New System.Drawing.Size(49, 20)
        Me.txtHolPayCreditsBalance.TabIndex = 45
        Me.txtHolPayCreditsBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHolidayGPPer
        '
        Me.txtHolidayGPPer.AcceptsReturn = True
        Me.txtHolidayGPPer.BackColor = System.Drawing.SystemColors.Window
        Me.txtHolidayGPPer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHolidayGPPer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHolidayGPPer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHolidayGPPer.Location = New System.Drawing.Point(229, 20)
        Me.txtHolidayGPPer.MaxLength = 6
        Me.txtHolidayGPPer.Name = "txtHolidayGPPer"
        Me.txtHolidayGPPer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHolidayGPPer.Size = New System.Drawing.Size(49, 20)
        Me.txtHolidayGPPer.TabIndex = 42
        Me.txtHolidayGPPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHolidayTaken
        '
        Me.txtHolidayTaken.AcceptsReturn = True
        Me.txtHolidayTaken.BackColor = System.Drawing.SystemColors.Window
        Me.txtHolidayTaken.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHolidayTaken.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHolidayTaken.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHolidayTaken.Location = New System.Drawing.Point(229, 0)
        Me.txtHolidayTaken.MaxLength = 6
        Me.txtHolidayTaken.Name = "txtHolidayTaken"
        Me.txtHolidayTaken.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHolidayTaken.Size = New System.Drawing.Size(49, 20)
        Me.txtHolidayTaken.TabIndex = 41
        Me.txtHolidayTaken.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHolPayCreditTaken
        '
        Me.txtHolPayCreditTaken.AcceptsReturn = True
        Me.txtHolPayCreditTaken.BackColor = System.Drawing.SystemColors.Window
        Me.txtHolPayCreditTaken.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHolPayCreditTaken.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHolPayCreditTaken.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHolPayCreditTaken.Location = New System.Drawing.Point(229, mlng_FEMALE_RETIRING_AGE)
        Me.txtHolPayCreditTaken.MaxLength = 9
        Me.txtHolPayCreditTaken.Name = "txtHolPayCreditTaken"
        Me.txtHolPayCreditTaken.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHolPayCreditTaken.Size = New System.Drawing.Size(49, 20)
        Me.txtHolPayCreditTaken.TabIndex = 44
        Me.txtHolPayCreditTaken.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHolCreditsAdj
        '
        Me.lblHolCreditsAdj.BackColor = System.Drawing.SystemColors.Control
        Me.lblHolCreditsAdj.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHolCreditsAdj.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHolCreditsAdj.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHolCreditsAdj.Location = New System.Drawing.Point(0, 40)
        Me.lblHolCreditsAdj.Name = "lblHolCreditsAdj"
        Me.lblHolCreditsAdj.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHolCreditsAdj.Size = New System.Drawing.Size(204, 20)
        Me.lblHolCreditsAdj.TabIndex = 208
        Me.lblHolCreditsAdj.Text = "Holiday Credits Adjustment This Period"
        '
        'lblHolPayCreditsRemaining
        '
        Me.lblHolPayCreditsRemaining.BackColor = System.Drawing.SystemColors.Control
        Me.lblHolPayCreditsRemaining.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHolPayCreditsRemaining.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHolPayCreditsRemaining.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHolPayCreditsRemaining.Location = New System.Drawing.Point(0, 77)
        Me.lblHolPayCreditsRemaining.Name = "lblHolPayCreditsRemaining"
        Me.lblHolPayCreditsRemaining.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHolPayCreditsRemaining.Size = New System.Drawing.Size(197, 20)
        Me.lblHolPayCreditsRemaining.TabIndex = 152
        Me.lblHolPayCreditsRemaining.Text = "HolidayCredits Balance Remaining"
        Me.lblHolPayCreditsRemaining.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHolidayGPPer
        '
        Me.lblHolidayGPPer.BackColor = System.Drawing.SystemColors.Control
        Me.lblHolidayGPPer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHolidayGPPer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHolidayGPPer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHolidayGPPer.Location = New System.Drawing.Point(0, 20)
        Me.lblHolidayGPPer.Name = "lblHolidayGPPer"
        Me.lblHolidayGPPer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHolidayGPPer.Size = New System.Drawing.Size(121, 17)
        Me.lblHolidayGPPer.TabIndex = 151
        Me.lblHolidayGPPer.Text = "As % of Gross Pay"
        '
        'lblHolidayHoursDays
        '
        Me.lblHolidayHoursDays.BackColor = System.Drawing.SystemColors.Control
        Me.lblHolidayHoursDays.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHolidayHoursDays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHolidayHoursDays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHolidayHoursDays.Location = New System.Drawing.Point(283, 0)
        Me.lblHolidayHoursDays.Name = "lblHolidayHoursDays"
        Me.lblHolidayHoursDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHolidayHoursDays.Size = New System.Drawing.Size(33, 25)
        Me.lblHolidayHoursDays.TabIndex = 150
        Me.lblHolidayHoursDays.Text = "Days"
        '
        'lblHolidayTaken
        '
        Me.lblHolidayTaken.BackColor = System.Drawing.SystemColors.Control
        Me.lblHolidayTaken.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHolidayTaken.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHolidayTaken.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHolidayTaken.Location = New System.Drawing.Point(0, 0)
        Me.lblHolidayTaken.Name = "lblHolidayTaken"
        Me.lblHolidayTaken.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHolidayTaken.Size = New System.Drawing.Size(81, 17)
        Me.lblHolidayTaken.TabIndex = 149
        Me.lblHolidayTaken.Text = "Holiday Taken"
        '
        'lblHolPayCreditTaken
        '
        Me.lblHolPayCreditTaken.BackColor = System.Drawing.SystemColors.Control
        Me.lblHolPayCreditTaken.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHolPayCreditTaken.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHolPayCreditTaken.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHolPayCreditTaken.Location = New System.Drawing.Point(0, mlng_FEMALE_RETIRING_AGE)
        Me.lblHolPayCreditTaken.Name = "lblHolPayCreditTaken"
        Me.lblHolPayCreditTaken.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHolPayCreditTaken.Size = New System.Drawing.Size(233, 17)
        Me.lblHolPayCreditTaken.TabIndex = 148
        Me.lblHolPayCreditTaken.Text = "Holiday Credit Taken This Period"
        '
        'fraTotalsForPayPeriod
        '
        Me.fraTotalsForPayPeriod.BackColor = System.Drawing.SystemColors.Control
        Me.fraTotalsForPayPeriod.Controls.Add(Me.txtShPPTotal)
        Me.fraTotalsForPayPeriod.Controls.Add(Me.lblShPP)
        Me.fraTotalsForPayPeriod.Controls.Add(Me.lblASPP)
        Me.fraTotalsForPayPeriod.Controls.Add(Me.txtASPPTotal)
        Me.fraTotalsForPayPeriod.Controls.Add(Me.txtSMPTotal)
        Me.fraTotalsForPayPeriod.Controls.Add(Me.txtSAPTotal)
        Me.fraTotalsForPayPeriod.Controls.Add(Me.txtSPPTotal)
        Me.fraTotalsForPayPeriod.Controls.Add(Me.chkEnterTotalsManually)
        Me.fraTotalsForPayPeriod.Controls.Add(Me._lblFormLabel_41)
        Me.fraTotalsForPayPeriod.Controls.Add(Me._lblFormLabel_40)
        Me.fraTotalsForPayPeriod.Controls.Add(Me._lblFormLabel_42)
        Me.fraTotalsForPayPeriod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTotalsForPayPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTotalsForPayPeriod.Location = New System.Drawing.Point(352, 10)
        Me.fraTotalsForPayPeriod.Name = "fraTotalsForPayPeriod"
        Me.fraTotalsForPayPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTotalsForPayPeriod.Size = New System.Drawing.Size(270, 161)
        Me.fraTotalsForPayPeriod.TabIndex = 204
        Me.fraTotalsForPayPeriod.TabStop = False
        Me.fraTotalsForPayPeriod.Text = "Totals for Pay Period"
        '
        'txtShPPTotal
        '
        Me.txtShPPTotal.AcceptsReturn = True
        Me.txtShPPTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtShPPTotal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShPPTotal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShPPTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShPPTotal.Location = New System.Drawing.Point(169, 41)
        Me.txtShPPTotal.MaxLength = 10
        Me.txtShPPTotal.Name = "txtShPPTotal"
        Me.txtShPPTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtShPPTotal.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 20)
        Me.txtShPPTotal.TabIndex = 211
        Me.txtShPPTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblShPP
        '
        Me.lblShPP.BackColor = System.Drawing.SystemColors.Control
        Me.lblShPP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShPP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShPP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShPP.Location = New System.Drawing.Point(126, 44)
        Me.lblShPP.Name = "lblShPP"
        Me.lblShPP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShPP.Size = New System.Drawing.Size(37, 17)
        Me.lblShPP.TabIndex = 210
        Me.lblShPP.Text = mstr_ABSENCE_SHARED_PARENTAL_LEAVE
        '
        'lblASPP
        '
        Me.lblASPP.BackColor = System.Drawing.SystemColors.Control
        Me.lblASPP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblASPP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblASPP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblASPP.Location = New System.Drawing.Point(126, 67)
        Me.lblASPP.Name = "lblASPP"
        Me.lblASPP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblASPP.Size = New System.Drawing.Size(37, 17)
        Me.lblASPP.TabIndex = 209
        Me.lblASPP.Text = "ASPP"
        '
        'txtASPPTotal
        '
        Me.txtASPPTotal.AcceptsReturn = True
        Me.txtASPPTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtASPPTotal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtASPPTotal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtASPPTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtASPPTotal.Location = New System.Drawing.Point(168, 64)
        Me.txtASPPTotal.MaxLength = 10
        Me.txtASPPTotal.Name = "txtASPPTotal"
        Me.txtASPPTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtASPPTotal.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 20)
        Me.txtASPPTotal.TabIndex = 208
        Me.txtASPPTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSMPTotal
        '
        Me.txtSMPTotal.AcceptsReturn = True
        Me.txtSMPTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtSMPTotal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSMPTotal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSMPTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSMPTotal.Location = New System.Drawing.Point(56, 40)
        Me.txtSMPTotal.MaxLength = 10
        Me.txtSMPTotal.Name = "txtSMPTotal"
        Me.txtSMPTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSMPTotal.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 20)
        Me.txtSMPTotal.TabIndex = mlng_FEMALE_RETIRING_AGE
        Me.txtSMPTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSAPTotal
        '
        Me.txtSAPTotal.AcceptsReturn = True
        Me.txtSAPTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtSAPTotal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSAPTotal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSAPTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSAPTotal.Location = New System.Drawing.Point(56, 16)
        Me.txtSAPTotal.MaxLength = 10
        Me.txtSAPTotal.Name = "txtSAPTotal"
        Me.txtSAPTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
    End Sub

End Class
#End Region
