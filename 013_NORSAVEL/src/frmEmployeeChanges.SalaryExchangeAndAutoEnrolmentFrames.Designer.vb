Partial Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart9()
		'
		'txtAlreadyPaidERPension
		'
		Me.txtAlreadyPaidERPension.BackColor = System.Drawing.SystemColors.Window
		Me.txtAlreadyPaidERPension.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAlreadyPaidERPension.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAlreadyPaidERPension.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAlreadyPaidERPension.Location = New System.Drawing.Point(11, 45)
		Me.txtAlreadyPaidERPension.MaxLength = 11
		Me.txtAlreadyPaidERPension.Name = "txtAlreadyPaidERPension"
		Me.txtAlreadyPaidERPension.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAlreadyPaidERPension.Size = New System.Drawing.Size(75, 20)
		Me.txtAlreadyPaidERPension.TabIndex = 6152
		Me.txtAlreadyPaidERPension.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtAlreadyPaidEEPension
		'
		Me.txtAlreadyPaidEEPension.AcceptsReturn = True
		Me.txtAlreadyPaidEEPension.BackColor = System.Drawing.SystemColors.Window
		Me.txtAlreadyPaidEEPension.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAlreadyPaidEEPension.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAlreadyPaidEEPension.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAlreadyPaidEEPension.Location = New System.Drawing.Point(11, 20)
		Me.txtAlreadyPaidEEPension.MaxLength = 11
		Me.txtAlreadyPaidEEPension.Name = "txtAlreadyPaidEEPension"
		Me.txtAlreadyPaidEEPension.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAlreadyPaidEEPension.Size = New System.Drawing.Size(75, 20)
		Me.txtAlreadyPaidEEPension.TabIndex = 6151
		Me.txtAlreadyPaidEEPension.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label39
		'
		Me.Label39.BackColor = System.Drawing.SystemColors.Control
		Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label39.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label39.Location = New System.Drawing.Point(92, 69)
		Me.Label39.Name = "Label39"
		Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label39.Size = New System.Drawing.Size(225, 19)
		Me.Label39.TabIndex = 6032
		Me.Label39.Text = "AVC Pension Payments"
		Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label38
		'
		Me.Label38.BackColor = System.Drawing.SystemColors.Control
		Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label38.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label38.Location = New System.Drawing.Point(92, 20)
		Me.Label38.Name = "Label38"
		Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label38.Size = New System.Drawing.Size(225, 19)
		Me.Label38.TabIndex = 6031
		Me.Label38.Text = "Employee Pension Payments"
		Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.SystemColors.Control
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(92, 45)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(225, 19)
		Me.Label23.TabIndex = 6030
		Me.Label23.Text = "Employer Pension Payments"
		Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'grpSalaryExchange
		'
		Me.grpSalaryExchange.BackColor = System.Drawing.SystemColors.Control
		Me.grpSalaryExchange.Controls.Add(Me.Label35)
		Me.grpSalaryExchange.Controls.Add(Me.Label34)
		Me.grpSalaryExchange.Controls.Add(Me.txtNICReinvestment)
		Me.grpSalaryExchange.Controls.Add(Me.chkSalaryExchange)
		Me.grpSalaryExchange.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpSalaryExchange.ForeColor = System.Drawing.SystemColors.ControlText
		Me.grpSalaryExchange.Location = New System.Drawing.Point(8, 257)
		Me.grpSalaryExchange.Name = "grpSalaryExchange"
		Me.grpSalaryExchange.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.grpSalaryExchange.Size = New System.Drawing.Size(479, 47)
		Me.grpSalaryExchange.TabIndex = 6138
		Me.grpSalaryExchange.TabStop = False
		Me.grpSalaryExchange.Text = "Salary Exchange"
		'
		'Label35
		'
		Me.Label35.BackColor = System.Drawing.SystemColors.Control
		Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label35.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label35.Location = New System.Drawing.Point(336, 19)
		Me.Label35.Name = "Label35"
		Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label35.Size = New System.Drawing.Size(104, 20)
		Me.Label35.TabIndex = 6044
		Me.Label35.Text = "% of NIC savings"
		'
		'Label34
		'
		Me.Label34.BackColor = System.Drawing.SystemColors.Control
		Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label34.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label34.Location = New System.Drawing.Point(168, 19)
		Me.Label34.Name = "Label34"
		Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label34.Size = New System.Drawing.Size(106, 20)
		Me.Label34.TabIndex = 6043
		Me.Label34.Text = "Employer reinvests"
		'
		'txtNICReinvestment
		'
		Me.txtNICReinvestment.AcceptsReturn = True
		Me.txtNICReinvestment.BackColor = System.Drawing.SystemColors.Window
		Me.txtNICReinvestment.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNICReinvestment.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNICReinvestment.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNICReinvestment.Location = New System.Drawing.Point(274, 16)
		Me.txtNICReinvestment.MaxLength = 6
		Me.txtNICReinvestment.Name = "txtNICReinvestment"
		Me.txtNICReinvestment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNICReinvestment.Size = New System.Drawing.Size(56, 20)
		Me.txtNICReinvestment.TabIndex = 6150
		Me.txtNICReinvestment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'chkSalaryExchange
		'
		Me.chkSalaryExchange.BackColor = System.Drawing.SystemColors.Control
		Me.chkSalaryExchange.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkSalaryExchange.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSalaryExchange.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSalaryExchange.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSalaryExchange.Location = New System.Drawing.Point(8, 16)
		Me.chkSalaryExchange.Name = "chkSalaryExchange"
		Me.chkSalaryExchange.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSalaryExchange.Size = New System.Drawing.Size(142, 20)
		Me.chkSalaryExchange.TabIndex = 6140
		Me.chkSalaryExchange.Text = "Use Salary Exchange"
		Me.chkSalaryExchange.UseVisualStyleBackColor = False
		'
		'lblAEInfo
		'
		Me.lblAEInfo.BackColor = System.Drawing.SystemColors.Control
		Me.lblAEInfo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAEInfo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAEInfo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAEInfo.Location = New System.Drawing.Point(492, 9)
		Me.lblAEInfo.Name = "lblAEInfo"
		Me.lblAEInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAEInfo.Size = New System.Drawing.Size(356, 48)
		Me.lblAEInfo.TabIndex = 6041
		Me.lblAEInfo.Text = "Auto Enrolment Scheme"
		'
		'chkExludedFromAE
		'
		Me.chkExludedFromAE.BackColor = System.Drawing.SystemColors.Control
		Me.chkExludedFromAE.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkExludedFromAE.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkExludedFromAE.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkExludedFromAE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkExludedFromAE.Location = New System.Drawing.Point(209, 433)
		Me.chkExludedFromAE.Name = "chkExludedFromAE"
		Me.chkExludedFromAE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkExludedFromAE.Size = New System.Drawing.Size(177, 20)
		Me.chkExludedFromAE.TabIndex = 6300
		Me.chkExludedFromAE.Text = "Exclude from Auto Enrolment"
		Me.chkExludedFromAE.UseVisualStyleBackColor = False
		'
		'fraAEBF
		'
		Me.fraAEBF.BackColor = System.Drawing.SystemColors.Control
		Me.fraAEBF.Controls.Add(Me.Label37)
		Me.fraAEBF.Controls.Add(Me.Label36)
		Me.fraAEBF.Controls.Add(Me.mecBFAlreadyPayingIntoQualifyingScheme)
		Me.fraAEBF.Controls.Add(Me.mecBFAlreadyPayingIntoAEScheme)
		Me.fraAEBF.Controls.Add(Me.mecPostponementDate)
		Me.fraAEBF.Controls.Add(Me.Label22)
		Me.fraAEBF.Controls.Add(Me.Label21)
		Me.fraAEBF.Controls.Add(Me.Label20)
		Me.fraAEBF.Controls.Add(Me.Label19)
		Me.fraAEBF.Controls.Add(Me.Label18)
		Me.fraAEBF.Controls.Add(Me.Label16)
		Me.fraAEBF.Controls.Add(Me.chkAlreadyInQualifyingScheme)
		Me.fraAEBF.Controls.Add(Me.chkActiveAEPension)
		Me.fraAEBF.Controls.Add(Me.mecDateEmpCeasedContribs)
		Me.fraAEBF.Controls.Add(Me.mecDateEmpLastOptedOut)
		Me.fraAEBF.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraAEBF.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAEBF.Location = New System.Drawing.Point(495, mlng_FEMALE_RETIRING_AGE)
		Me.fraAEBF.Name = "fraAEBF"
		Me.fraAEBF.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAEBF.Size = New System.Drawing.Size(356, 295)
		Me.fraAEBF.TabIndex = 6225
		Me.fraAEBF.TabStop = False
		Me.fraAEBF.Text = "AE Last Action (Brought Forward)"
		'
		'Label37
		'
		Me.Label37.BackColor = System.Drawing.SystemColors.Control
		Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label37.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label37.Location = New System.Drawing.Point(116, 84)
		Me.Label37.Name = "Label37"
		Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label37.Size = New System.Drawing.Size(225, 19)
		Me.Label37.TabIndex = 6274
		Me.Label37.Text = "Date Employee Paid into Qualifying Scheme"
		Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label36
		'
		Me.Label36.BackColor = System.Drawing.SystemColors.Control
		Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label36.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label36.Location = New System.Drawing.Point(116, 40)
		Me.Label36.Name = "Label36"
		Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label36.Size = New System.Drawing.Size(225, 19)
		Me.Label36.TabIndex = 6273
		Me.Label36.Text = "Date Employee Auto Enrolled"
		Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'mecBFAlreadyPayingIntoQualifyingScheme
		'
		Me.mecBFAlreadyPayingIntoQualifyingScheme.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecBFAlreadyPayingIntoQualifyingScheme.Location = New System.Drawing.Point(41, 84)
		Me.mecBFAlreadyPayingIntoQualifyingScheme.Mask = mstr_DATE_MASK
		Me.mecBFAlreadyPayingIntoQualifyingScheme.Name = "mecBFAlreadyPayingIntoQualifyingScheme"
		Me.mecBFAlreadyPayingIntoQualifyingScheme.Size = New System.Drawing.Size(69, 20)
		Me.mecBFAlreadyPayingIntoQualifyingScheme.TabIndex = 6272
		Me.mecBFAlreadyPayingIntoQualifyingScheme.Tag = "DOB|1"
		'
		'mecBFAlreadyPayingIntoAEScheme
		'
		Me.mecBFAlreadyPayingIntoAEScheme.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecBFAlreadyPayingIntoAEScheme.Location = New System.Drawing.Point(41, 40)
		Me.mecBFAlreadyPayingIntoAEScheme.Mask = mstr_DATE_MASK
		Me.mecBFAlreadyPayingIntoAEScheme.Name = "mecBFAlreadyPayingIntoAEScheme"
		Me.mecBFAlreadyPayingIntoAEScheme.Size = New System.Drawing.Size(69, 20)
		Me.mecBFAlreadyPayingIntoAEScheme.TabIndex = 6271
		Me.mecBFAlreadyPayingIntoAEScheme.Tag = "DOB|1"
		'
		'mecPostponementDate
		'
		Me.mecPostponementDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecPostponementDate.Location = New System.Drawing.Point(15, 161)
		Me.mecPostponementDate.Mask = mstr_DATE_MASK
		Me.mecPostponementDate.Name = "mecPostponementDate"
		Me.mecPostponementDate.Size = New System.Drawing.Size(69, 20)
		Me.mecPostponementDate.TabIndex = 6250
		Me.mecPostponementDate.Tag = "DOB|1"
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.SystemColors.Control
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(93, 255)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(253, 28)
		Me.Label22.TabIndex = 6031
		Me.Label22.Text = "(Use if the employee chose to end paying into your company Auto Enrolment pension " & _
	"scheme)"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.SystemColors.Control
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(96, 236)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(225, 19)
		Me.Label21.TabIndex = 6030
		Me.Label21.Text = "Date Employee Ceased AE Contributions"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.SystemColors.Control
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(96, 211)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(225, 19)
		Me.Label20.TabIndex = 6029
		Me.Label20.Text = "Date Employee Last Opted Out"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(96, 179)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(245, 28)
		Me.Label19.TabIndex = 6028
		Me.Label19.Text = "(Use if employee has been assessed and Auto Enrolment is currently postponed)"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(96, 162)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(177, 19)
		Me.Label18.TabIndex = 6027
		Me.Label18.Text = "Postponement End Date"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(30, 109)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(320, 52)
		Me.Label16.TabIndex = 6024
		Me.Label16.Text = "(If this employee has paid into a pension scheme prior to your company staging an" & _
	"d the company has confirmed that the scheme meets the Qualifying Scheme criteria" & _
	", then tick this box)"
		'
		'chkAlreadyInQualifyingScheme
		'
		Me.chkAlreadyInQualifyingScheme.BackColor = System.Drawing.SystemColors.Control
		Me.chkAlreadyInQualifyingScheme.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkAlreadyInQualifyingScheme.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAlreadyInQualifyingScheme.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAlreadyInQualifyingScheme.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAlreadyInQualifyingScheme.Location = New System.Drawing.Point(12, 61)
		Me.chkAlreadyInQualifyingScheme.Name = "chkAlreadyInQualifyingScheme"
		Me.chkAlreadyInQualifyingScheme.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.chkAlreadyInQualifyingScheme.Size = New System.Drawing.Size(338, 23)
		Me.chkAlreadyInQualifyingScheme.TabIndex = 6240
		Me.chkAlreadyInQualifyingScheme.Text = "Employee has paid into Qualifying Scheme before staging date"
		Me.chkAlreadyInQualifyingScheme.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.chkAlreadyInQualifyingScheme.UseVisualStyleBackColor = False
		'
		'chkActiveAEPension
		'
		Me.chkActiveAEPension.BackColor = System.Drawing.SystemColors.Control
		Me.chkActiveAEPension.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkActiveAEPension.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkActiveAEPension.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkActiveAEPension.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActiveAEPension.Location = New System.Drawing.Point(12, 19)
		Me.chkActiveAEPension.Name = "chkActiveAEPension"
		Me.chkActiveAEPension.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.chkActiveAEPension.Size = New System.Drawing.Size(334, 20)
		Me.chkActiveAEPension.TabIndex = 6230
		Me.chkActiveAEPension.Text = "Employee already paying into Auto Enrolment pension scheme"
		Me.chkActiveAEPension.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.chkActiveAEPension.UseVisualStyleBackColor = False
		'
		'mecDateEmpCeasedContribs
		'
		Me.mecDateEmpCeasedContribs.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecDateEmpCeasedContribs.Location = New System.Drawing.Point(15, 235)
		Me.mecDateEmpCeasedContribs.Mask = mstr_DATE_MASK
		Me.mecDateEmpCeasedContribs.Name = "mecDateEmpCeasedContribs"
		Me.mecDateEmpCeasedContribs.Size = New System.Drawing.Size(69, 20)
		Me.mecDateEmpCeasedContribs.TabIndex = 6270
		Me.mecDateEmpCeasedContribs.Tag = "DOB|1"
		'
		'mecDateEmpLastOptedOut
		'
		Me.mecDateEmpLastOptedOut.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecDateEmpLastOptedOut.Location = New System.Drawing.Point(15, 210)
		Me.mecDateEmpLastOptedOut.Mask = mstr_DATE_MASK
		Me.mecDateEmpLastOptedOut.Name = "mecDateEmpLastOptedOut"
		Me.mecDateEmpLastOptedOut.Size = New System.Drawing.Size(69, 20)
		Me.mecDateEmpLastOptedOut.TabIndex = 6260
		Me.mecDateEmpLastOptedOut.Tag = "DOB|1"
		'
		'fraAutoEnrolment
		'
		Me.fraAutoEnrolment.BackColor = System.Drawing.SystemColors.Control
		Me.fraAutoEnrolment.Controls.Add(Me.txtNoPostponement)
		Me.fraAutoEnrolment.Controls.Add(Me.dtpPostponement)
		Me.fraAutoEnrolment.Controls.Add(Me.chkNoPostponement)
		Me.fraAutoEnrolment.Controls.Add(Me.cboPostponementDate)
		Me.fraAutoEnrolment.Controls.Add(Me.lblPostponmentEnd)
		Me.fraAutoEnrolment.Controls.Add(Me.Label31)
		Me.fraAutoEnrolment.Controls.Add(Me.mecContractualEnrolment)
		Me.fraAutoEnrolment.Controls.Add(Me.chkDBTransitionalPeriod)
		Me.fraAutoEnrolment.Controls.Add(Me.txtOptOutRef)
		Me.fraAutoEnrolment.Controls.Add(Me.Label30)
		Me.fraAutoEnrolment.Controls.Add(Me.Label14)
		Me.fraAutoEnrolment.Controls.Add(Me.Label13)
		Me.fraAutoEnrolment.Controls.Add(Me.Label9)
		Me.fraAutoEnrolment.Controls.Add(Me.mecPensionEndDate)
		Me.fraAutoEnrolment.Controls.Add(Me.mecOptOut)
		Me.fraAutoEnrolment.Controls.Add(Me.mecOptInReceived)
		Me.fraAutoEnrolment.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraAutoEnrolment.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAutoEnrolment.Location = New System.Drawing.Point(8, 306)
		Me.fraAutoEnrolment.Name = "fraAutoEnrolment"
		Me.fraAutoEnrolment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAutoEnrolment.Size = New System.Drawing.Size(479, 116)
		Me.fraAutoEnrolment.TabIndex = 6155
		Me.fraAutoEnrolment.TabStop = False
		Me.fraAutoEnrolment.Text = "Auto Enrolment"
		'
		'txtNoPostponement
		'
		Me.txtNoPostponement.Location = New System.Drawing.Point(439, 64)
		Me.txtNoPostponement.Name = "txtNoPostponement"
		Me.txtNoPostponement.Size = New System.Drawing.Size(36, 20)
		Me.txtNoPostponement.TabIndex = 6227
		Me.txtNoPostponement.Visible = False
		'
		'dtpPostponement
		'
		Me.dtpPostponement.CalendarTrailingForeColor = System.Drawing.SystemColors.ControlDark
		Me.dtpPostponement.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		Me.dtpPostponement.Location = New System.Drawing.Point(388, 64)
		Me.dtpPostponement.Name = "dtpPostponement"
		Me.dtpPostponement.Size = New System.Drawing.Size(87, 20)
		Me.dtpPostponement.TabIndex = 6228
		'
		'chkNoPostponement
		'
		Me.chkNoPostponement.BackColor = System.Drawing.SystemColors.Control
		Me.chkNoPostponement.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkNoPostponement.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkNoPostponement.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkNoPostponement.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNoPostponement.Location = New System.Drawing.Point(234, 40)
		Me.chkNoPostponement.Name = "chkNoPostponement"
		Me.chkNoPostponement.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkNoPostponement.Size = New System.Drawing.Size(241, 20)
		Me.chkNoPostponement.TabIndex = 6226
		Me.chkNoPostponement.Text = mstr_NO_POSTPONEMENT
		Me.chkNoPostponement.UseVisualStyleBackColor = False
		'
		'cboPostponementDate
		'
		Me.cboPostponementDate.BackColor = System.Drawing.SystemColors.Window
		Me.cboPostponementDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPostponementDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPostponementDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPostponementDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPostponementDate.Location = New System.Drawing.Point(374, 63)
		Me.cboPostponementDate.Name = "cboPostponementDate"
		Me.cboPostponementDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPostponementDate.Size = New System.Drawing.Size(101, 22)
		Me.cboPostponementDate.TabIndex = 6225
		Me.cboPostponementDate.Visible = False
		'
		'lblPostponmentEnd
		'
		Me.lblPostponmentEnd.BackColor = System.Drawing.SystemColors.Control
		Me.lblPostponmentEnd.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPostponmentEnd.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPostponmentEnd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPostponmentEnd.Location = New System.Drawing.Point(235, 68)
		Me.lblPostponmentEnd.Name = "lblPostponmentEnd"
		Me.lblPostponmentEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPostponmentEnd.Size = New System.Drawing.Size(125, 17)
		Me.lblPostponmentEnd.TabIndex = 6224
		Me.lblPostponmentEnd.Text = "Postponement End Date"
		'
		'Label31
		'
		Me.Label31.BackColor = System.Drawing.SystemColors.Control
		Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label31.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label31.Location = New System.Drawing.Point(6, 92)
		Me.Label31.Name = "Label31"
		Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label31.Size = New System.Drawing.Size(144, 19)
		Me.Label31.TabIndex = 6039
		Me.Label31.Text = "Contractual Enrolment Date"
		'
		'mecContractualEnrolment
		'
		Me.mecContractualEnrolment.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecContractualEnrolment.Location = New System.Drawing.Point(156, 89)
		Me.mecContractualEnrolment.Mask = mstr_DATE_MASK
		Me.mecContractualEnrolment.Name = "mecContractualEnrolment"
		Me.mecContractualEnrolment.Size = New System.Drawing.Size(62, 20)
		Me.mecContractualEnrolment.TabIndex = 6190
		Me.mecContractualEnrolment.Tag = "DOB|1"
		'
		'chkDBTransitionalPeriod
		'
		Me.chkDBTransitionalPeriod.BackColor = System.Drawing.SystemColors.Control
		Me.chkDBTransitionalPeriod.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkDBTransitionalPeriod.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDBTransitionalPeriod.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDBTransitionalPeriod.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDBTransitionalPeriod.Location = New System.Drawing.Point(234, 89)
		Me.chkDBTransitionalPeriod.Name = "chkDBTransitionalPeriod"
		Me.chkDBTransitionalPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDBTransitionalPeriod.Size = New System.Drawing.Size(241, 20)
		Me.chkDBTransitionalPeriod.TabIndex = 6220
		Me.chkDBTransitionalPeriod.Text = "Use DB Transitional Period"
		Me.chkDBTransitionalPeriod.UseVisualStyleBackColor = False
		'
		'txtOptOutRef
		'
		Me.txtOptOutRef.AcceptsReturn = True
		Me.txtOptOutRef.BackColor = System.Drawing.SystemColors.Window
		Me.txtOptOutRef.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOptOutRef.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOptOutRef.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOptOutRef.Location = New System.Drawing.Point(354, 13)
		Me.txtOptOutRef.MaxLength = 20
		Me.txtOptOutRef.Name = "txtOptOutRef"
		Me.txtOptOutRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOptOutRef.Size = New System.Drawing.Size(119, 20)
		Me.txtOptOutRef.TabIndex = 6200
		'
		'Label30
		'
		Me.Label30.BackColor = System.Drawing.SystemColors.Control
		Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label30.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label30.Location = New System.Drawing.Point(231, 17)
		Me.Label30.Name = "Label30"
		Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label30.Size = New System.Drawing.Size(117, 22)
		Me.Label30.TabIndex = 6035
		Me.Label30.Text = "Opt Out Reference"
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(6, 69)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(96, 19)
		Me.Label14.TabIndex = 6022
		Me.Label14.Text = "Pension End Date"
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(6, 42)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(76, 19)
		Me.Label13.TabIndex = 6021
		Me.Label13.Text = "Opt Out Date"
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(6, 17)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(96, 19)
		Me.Label9.TabIndex = 6020
		Me.Label9.Text = "Opt In Received"
		'
		'mecPensionEndDate
		'
		Me.mecPensionEndDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecPensionEndDate.Location = New System.Drawing.Point(156, mlng_MALE_RETIRING_AGE)
		Me.mecPensionEndDate.Mask = mstr_DATE_MASK
		Me.mecPensionEndDate.Name = "mecPensionEndDate"
		Me.mecPensionEndDate.Size = New System.Drawing.Size(62, 20)
		Me.mecPensionEndDate.TabIndex = 6180
		Me.mecPensionEndDate.Tag = ""
		'
		'mecOptOut
		'
		Me.mecOptOut.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecOptOut.Location = New System.Drawing.Point(156, 39)
		Me.mecOptOut.Mask = mstr_DATE_MASK
		Me.mecOptOut.Name = "mecOptOut"
		Me.mecOptOut.Size = New System.Drawing.Size(62, 20)
		Me.mecOptOut.TabIndex = 6170
		Me.mecOptOut.Tag = ""
		'
		'mecOptInReceived
		'
		Me.mecOptInReceived.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecOptInReceived.Location = New System.Drawing.Point(156, 14)
		Me.mecOptInReceived.Mask = mstr_DATE_MASK
		Me.mecOptInReceived.Name = "mecOptInReceived"
		Me.mecOptInReceived.Size = New System.Drawing.Size(62, 20)
		Me.mecOptInReceived.TabIndex = 6160
		Me.mecOptInReceived.Tag = "DOB|1"
		'
		'cmdSaveAEPension
		'
		Me.cmdSaveAEPension.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSaveAEPension.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSaveAEPension.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSaveAEPension.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSaveAEPension.Location = New System.Drawing.Point(100, 431)
		Me.cmdSaveAEPension.Name = "cmdSaveAEPension"
		Me.cmdSaveAEPension.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSaveAEPension.Size = New System.Drawing.Size(83, 33)
		Me.cmdSaveAEPension.TabIndex = 6290
		Me.cmdSaveAEPension.Text = "Save Pension"
		Me.cmdSaveAEPension.UseVisualStyleBackColor = False
		'
		'cmdUndoAEPension
		'
		Me.cmdUndoAEPension.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUndoAEPension.CausesValidation = False
		Me.cmdUndoAEPension.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUndoAEPension.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUndoAEPension.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUndoAEPension.Location = New System.Drawing.Point(11, 431)
		Me.cmdUndoAEPension.Name = "cmdUndoAEPension"
		Me.cmdUndoAEPension.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUndoAEPension.Size = New System.Drawing.Size(83, 33)
		Me.cmdUndoAEPension.TabIndex = 6280
		Me.cmdUndoAEPension.Text = "Undo Pension"
		Me.cmdUndoAEPension.UseVisualStyleBackColor = False
		'
		'fraAEPensionFund
		'
		Me.fraAEPensionFund.BackColor = System.Drawing.SystemColors.Control
		Me.fraAEPensionFund.Controls.Add(Me.Label33)
		Me.fraAEPensionFund.Controls.Add(Me.cboPaymentSource)
		Me.fraAEPensionFund.Controls.Add(Me.txtEmployeeAVCValue)
		Me.fraAEPensionFund.Controls.Add(Me.Label26)
		Me.fraAEPensionFund.Controls.Add(Me.Label32)
		Me.fraAEPensionFund.Controls.Add(Me.cboAEGroup)
		Me.fraAEPensionFund.Controls.Add(Me.chkEeAVCPercentage)
		Me.fraAEPensionFund.Controls.Add(Me.Label24)
		Me.fraAEPensionFund.Controls.Add(Me.lblPensionNote)
		Me.fraAEPensionFund.Controls.Add(Me.cboAEFundName)
		Me.fraAEPensionFund.Controls.Add(Me.txtAESchemeReference)
		Me.fraAEPensionFund.Controls.Add(Me.chkAEEmployeePercentage)
		Me.fraAEPensionFund.Controls.Add(Me.txtAEEmployeeValue)
		Me.fraAEPensionFund.Controls.Add(Me.txtAEPKEmployeePensionFund)
		Me.fraAEPensionFund.Controls.Add(Me.chkAEEmployerPercentage)
		Me.fraAEPensionFund.Controls.Add(Me.txtAEEmployerValue)
		Me.fraAEPensionFund.Controls.Add(Me.Label25)
		Me.fraAEPensionFund.Controls.Add(Me.Label27)
		Me.fraAEPensionFund.Controls.Add(Me.Label28)
		Me.fraAEPensionFund.Controls.Add(Me.Label29)
		Me.fraAEPensionFund.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraAEPensionFund.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAEPensionFund.Location = New System.Drawing.Point(8, 0)
		Me.fraAEPensionFund.Name = "fraAEPensionFund"
		Me.fraAEPensionFund.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAEPensionFund.Size = New System.Drawing.Size(478, 251)
		Me.fraAEPensionFund.TabIndex = 6030
		Me.fraAEPensionFund.TabStop = False
		Me.fraAEPensionFund.Text = "AE Pension Fund"
		'
		'Label33
		'
		Me.Label33.BackColor = System.Drawing.SystemColors.Control
		Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label33.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label33.Location = New System.Drawing.Point(13, 69)
		Me.Label33.Name = "Label33"
		Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label33.Size = New System.Drawing.Size(96, 15)
		Me.Label33.TabIndex = 6044
		Me.Label33.Text = "Payment Source"
		'
		'cboPaymentSource
		'
		Me.cboPaymentSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPaymentSource.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPaymentSource.FormattingEnabled = True
		Me.cboPaymentSource.Location = New System.Drawing.Point(194, 66)
		Me.cboPaymentSource.Name = "cboPaymentSource"
		Me.cboPaymentSource.Size = New System.Drawing.Size(246, 22)
		Me.cboPaymentSource.TabIndex = 6060
		'
		'txtEmployeeAVCValue
		'
		Me.txtEmployeeAVCValue.AcceptsReturn = True
		Me.txtEmployeeAVCValue.BackColor = System.Drawing.SystemColors.Window
		Me.txtEmployeeAVCValue.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEmployeeAVCValue.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEmployeeAVCValue.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmployeeAVCValue.Location = New System.Drawing.Point(194, 192)
		Me.txtEmployeeAVCValue.MaxLength = 8
		Me.txtEmployeeAVCValue.Name = "txtEmployeeAVCValue"
		Me.txtEmployeeAVCValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEmployeeAVCValue.Size = New System.Drawing.Size(114, 20)
		Me.txtEmployeeAVCValue.TabIndex = 6130
		Me.txtEmployeeAVCValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label26
		'
		Me.Label26.BackColor = System.Drawing.SystemColors.Control
		Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label26.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label26.Location = New System.Drawing.Point(148, 195)
		Me.Label26.Name = "Label26"
		Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label26.Size = New System.Drawing.Size(40, 20)
		Me.Label26.TabIndex = 6032
		Me.Label26.Text = "Value"
		'
		'Label32
		'
		Me.Label32.BackColor = System.Drawing.SystemColors.Control
		Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label32.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label32.Location = New System.Drawing.Point(13, 45)
		Me.Label32.Name = "Label32"
		Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label32.Size = New System.Drawing.Size(96, 15)
		Me.Label32.TabIndex = 6042
		Me.Label32.Text = "AE Group"
		'
		'cboAEGroup
		'
		Me.cboAEGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboAEGroup.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboAEGroup.FormattingEnabled = True
		Me.cboAEGroup.Location = New System.Drawing.Point(194, 41)
		Me.cboAEGroup.Name = "cboAEGroup"
		Me.cboAEGroup.Size = New System.Drawing.Size(246, 22)
		Me.cboAEGroup.TabIndex = 6050
		'
		'chkEeAVCPercentage
		'
		Me.chkEeAVCPercentage.BackColor = System.Drawing.SystemColors.Control
		Me.chkEeAVCPercentage.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkEeAVCPercentage.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkEeAVCPercentage.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkEeAVCPercentage.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkEeAVCPercentage.Location = New System.Drawing.Point(12, 192)
		Me.chkEeAVCPercentage.Name = "chkEeAVCPercentage"
		Me.chkEeAVCPercentage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkEeAVCPercentage.Size = New System.Drawing.Size(123, 20)
		Me.chkEeAVCPercentage.TabIndex = 6120
		Me.chkEeAVCPercentage.Text = "Employee %age?"
		Me.chkEeAVCPercentage.UseVisualStyleBackColor = False
		'
		'Label24
		'
		Me.Label24.BackColor = System.Drawing.SystemColors.Control
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label24.Location = New System.Drawing.Point(13, 173)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(329, 14)
		Me.Label24.TabIndex = 6030
		Me.Label24.Text = "Employee Additional Voluntary Contributions (AVC)"
		'
		'lblPensionNote
		'
		Me.lblPensionNote.BackColor = System.Drawing.SystemColors.Control
		Me.lblPensionNote.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPensionNote.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Bold)
		Me.lblPensionNote.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPensionNote.Location = New System.Drawing.Point(5, 216)
		Me.lblPensionNote.Name = "lblPensionNote"
		Me.lblPensionNote.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPensionNote.Size = New System.Drawing.Size(380, 30)
		Me.lblPensionNote.TabIndex = 4061
		Me.lblPensionNote.Text = "Note: This pension will become active when the employee qualifies for Automatic E" & _
	"nrolment OR  the employee decides to opt-in."
		'
		'cboAEFundName
		'
		Me.cboAEFundName.BackColor = System.Drawing.SystemColors.Window
		Me.cboAEFundName.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboAEFundName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboAEFundName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboAEFundName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboAEFundName.Location = New System.Drawing.Point(194, 16)
		Me.cboAEFundName.Name = "cboAEFundName"
		Me.cboAEFundName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboAEFundName.Size = New System.Drawing.Size(246, 22)
		Me.cboAEFundName.TabIndex = 6040
		'
		'txtAESchemeReference
		'
		Me.txtAESchemeReference.AcceptsReturn = True
		Me.txtAESchemeReference.BackColor = System.Drawing.SystemColors.Window
		Me.txtAESchemeReference.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAESchemeReference.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAESchemeReference.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAESchemeReference.Location = New System.Drawing.Point(194, 91)
		Me.txtAESchemeReference.MaxLength = 50
		Me.txtAESchemeReference.Name = "txtAESchemeReference"
		Me.txtAESchemeReference.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAESchemeReference.Size = New System.Drawing.Size(246, 20)
		Me.txtAESchemeReference.TabIndex = 6070
		'
		'chkAEEmployeePercentage
		'
		Me.chkAEEmployeePercentage.BackColor = System.Drawing.SystemColors.Control
		Me.chkAEEmployeePercentage.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkAEEmployeePercentage.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAEEmployeePercentage.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAEEmployeePercentage.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAEEmployeePercentage.Location = New System.Drawing.Point(12, 121)
		Me.chkAEEmployeePercentage.Name = "chkAEEmployeePercentage"
		Me.chkAEEmployeePercentage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAEEmployeePercentage.Size = New System.Drawing.Size(123, 20)
		Me.chkAEEmployeePercentage.TabIndex = 6080
		Me.chkAEEmployeePercentage.Text = "Employee %age?"
		Me.chkAEEmployeePercentage.UseVisualStyleBackColor = False
		'
		'txtAEEmployeeValue
		'
		Me.txtAEEmployeeValue.AcceptsReturn = True
		Me.txtAEEmployeeValue.BackColor = System.Drawing.SystemColors.Window
		Me.txtAEEmployeeValue.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAEEmployeeValue.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAEEmployeeValue.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAEEmployeeValue.Location = New System.Drawing.Point(194, 118)
		Me.txtAEEmployeeValue.MaxLength = 8
		Me.txtAEEmployeeValue.Name = "txtAEEmployeeValue"
		Me.txtAEEmployeeValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAEEmployeeValue.Size = New System.Drawing.Size(114, 20)
		Me.txtAEEmployeeValue.TabIndex = 6090
		Me.txtAEEmployeeValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'chkAEEmployerPercentage
		'
		Me.chkAEEmployerPercentage.BackColor = System.Drawing.SystemColors.Control
		Me.chkAEEmployerPercentage.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkAEEmployerPercentage.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAEEmployerPercentage.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAEEmployerPercentage.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAEEmployerPercentage.Location = New System.Drawing.Point(12, 144)
		Me.chkAEEmployerPercentage.Name = "chkAEEmployerPercentage"
		Me.chkAEEmployerPercentage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAEEmployerPercentage.Size = New System.Drawing.Size(123, 20)
		Me.chkAEEmployerPercentage.TabIndex = 6100
		Me.chkAEEmployerPercentage.Text = "Employer %age?"
		Me.chkAEEmployerPercentage.UseVisualStyleBackColor = False
		'
		'txtAEEmployerValue
		'
		Me.txtAEEmployerValue.AcceptsReturn = True
		Me.txtAEEmployerValue.BackColor = System.Drawing.SystemColors.Window
		Me.txtAEEmployerValue.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAEEmployerValue.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAEEmployerValue.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAEEmployerValue.Location = New System.Drawing.Point(194, 144)
		Me.txtAEEmployerValue.MaxLength = 8
		Me.txtAEEmployerValue.Name = "txtAEEmployerValue"
		Me.txtAEEmployerValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAEEmployerValue.Size = New System.Drawing.Size(114, 20)
		Me.txtAEEmployerValue.TabIndex = 6110
		Me.txtAEEmployerValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label25
		'
		Me.Label25.BackColor = System.Drawing.SystemColors.Control
		Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label25.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label25.Location = New System.Drawing.Point(13, 94)
		Me.Label25.Name = "Label25"
		Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
	End Sub
#End Region 
End Class
