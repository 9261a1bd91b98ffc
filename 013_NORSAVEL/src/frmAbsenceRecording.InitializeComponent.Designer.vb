Partial Class frmAbsenceRecording
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbsenceRecording))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdUndo = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdAddNew = New System.Windows.Forms.Button()
        Me.chkCertificate = New System.Windows.Forms.CheckBox()
        Me.chkMATB1 = New System.Windows.Forms.CheckBox()
        Me.chkStillBorn = New System.Windows.Forms.CheckBox()
        Me.chkEntitlementStopped = New System.Windows.Forms.CheckBox()
        Me.cboAbsenceType = New System.Windows.Forms.ComboBox()
        Me.chkAdoption = New System.Windows.Forms.CheckBox()
        Me._optBasicPayAdjustment_2 = New System.Windows.Forms.RadioButton()
        Me._optBasicPayAdjustment_1 = New System.Windows.Forms.RadioButton()
        Me._optBasicPayAdjustment_0 = New System.Windows.Forms.RadioButton()
        Me.cboEmployee = New System.Windows.Forms.ComboBox()
        Me.ilsIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.mecDateEntitlementStopped = New System.Windows.Forms.MaskedTextBox()
        Me.mecDateCertificateIssued = New System.Windows.Forms.MaskedTextBox()
        Me.mecLeaveStart = New System.Windows.Forms.MaskedTextBox()
        Me.mecActualDate = New System.Windows.Forms.MaskedTextBox()
        Me.lvwAbsence = New System.Windows.Forms.ListView()
        Me.mecExpectedDate = New System.Windows.Forms.MaskedTextBox()
        Me.lblQualifyingWeek = New System.Windows.Forms.Label()
        Me._lblFormLabel_7 = New System.Windows.Forms.Label()
        Me.lin = New System.Windows.Forms.Label()
        Me.lblDateEntitlementStopped = New System.Windows.Forms.Label()
        Me._lblFormLabel_6 = New System.Windows.Forms.Label()
        Me._lblFormLabel_5 = New System.Windows.Forms.Label()
        Me._lblFormLabel_4 = New System.Windows.Forms.Label()
        Me.lblActualDate = New System.Windows.Forms.Label()
        Me.lblExpectedDate = New System.Windows.Forms.Label()
        Me._lblFormLabel_0 = New System.Windows.Forms.Label()
        Me.lblBasicAdjustment = New System.Windows.Forms.Label()
        Me._lblFormLabel_2 = New System.Windows.Forms.Label()
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.optBasicPayAdjustment = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.lblKITSplitDays = New System.Windows.Forms.Label()
        Me.txtKITDaysTaken = New System.Windows.Forms.TextBox()
        Me.cmdPartnersInfo = New System.Windows.Forms.Button()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.chkDeclarationProvided = New System.Windows.Forms.CheckBox()
        Me.txtSplitDaysTaken = New System.Windows.Forms.TextBox()
        Me.btnSMPForecast = New System.Windows.Forms.Button()
        Me.lblReturnToWorkDate = New System.Windows.Forms.Label()
        Me.mecReturnToWorkDate = New System.Windows.Forms.MaskedTextBox()
        Me.lblSMPStartDate = New System.Windows.Forms.Label()
        Me.mecSMPStartDate = New System.Windows.Forms.MaskedTextBox()
        Me.chkSelfCertProvided = New System.Windows.Forms.CheckBox()
        Me.fraPartner = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNINumber = New System.Windows.Forms.TextBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.mecDeathDate = New System.Windows.Forms.MaskedTextBox()
        Me.chkDeceased = New System.Windows.Forms.CheckBox()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCoAdd1 = New System.Windows.Forms.TextBox()
        Me.txtCoAdd2 = New System.Windows.Forms.TextBox()
        Me.txtCoAdd3 = New System.Windows.Forms.TextBox()
        Me.txtCoAdd4 = New System.Windows.Forms.TextBox()
        Me.txtCoPostCode = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSurname = New System.Windows.Forms.TextBox()
        Me.txtForenames = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAdd1 = New System.Windows.Forms.TextBox()
        Me.txtAdd2 = New System.Windows.Forms.TextBox()
        Me.txtAdd3 = New System.Windows.Forms.TextBox()
        Me.txtAdd4 = New System.Windows.Forms.TextBox()
        Me.txtPostCode = New System.Windows.Forms.TextBox()
        Me._lblFormLabel_8 = New System.Windows.Forms.Label()
        Me._lblFormLabel_9 = New System.Windows.Forms.Label()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optBasicPayAdjustment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraMain.SuspendLayout()
        Me.fraPartner.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdUndo
        '
        Me.cmdUndo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUndo.CausesValidation = False
        Me.cmdUndo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUndo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUndo.Location = New System.Drawing.Point(296, 339)
        Me.cmdUndo.Name = "cmdUndo"
        Me.cmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUndo.Size = New System.Drawing.Size(60, 40)
        Me.cmdUndo.TabIndex = 250
        Me.cmdUndo.Text = "&Undo"
        Me.ToolTip1.SetToolTip(Me.cmdUndo, "Undo all changes since the last save")
        Me.cmdUndo.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(430, 339)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(60, 40)
        Me.cmdSave.TabIndex = 270
        Me.cmdSave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save all changes")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.CausesValidation = False
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Enabled = False
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(229, 339)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(60, 40)
        Me.cmdDelete.TabIndex = 240
        Me.cmdDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.cmdDelete, "Delete a company and all its related employee and pay records")
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.CausesValidation = False
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(363, 339)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(60, 40)
        Me.cmdClose.TabIndex = 260
        Me.cmdClose.Text = "C&lose"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the form")
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdAddNew
        '
        Me.cmdAddNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddNew.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddNew.Location = New System.Drawing.Point(162, 339)
        Me.cmdAddNew.Name = "cmdAddNew"
        Me.cmdAddNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddNew.Size = New System.Drawing.Size(60, 40)
        Me.cmdAddNew.TabIndex = 230
        Me.cmdAddNew.Text = "Add &New"
        Me.ToolTip1.SetToolTip(Me.cmdAddNew, "Add a new company record")
        Me.cmdAddNew.UseVisualStyleBackColor = False
        '
        'chkCertificate
        '
        Me.chkCertificate.BackColor = System.Drawing.SystemColors.Control
        Me.chkCertificate.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCertificate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCertificate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCertificate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCertificate.Location = New System.Drawing.Point(10, 237)
        Me.chkCertificate.Name = "chkCertificate"
        Me.chkCertificate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCertificate.Size = New System.Drawing.Size(135, 17)
        Me.chkCertificate.TabIndex = 120
        Me.chkCertificate.Text = "SC3 slip provided"
        Me.chkCertificate.UseVisualStyleBackColor = False
        '
        'chkMATB1
        '
        Me.chkMATB1.BackColor = System.Drawing.SystemColors.Control
        Me.chkMATB1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMATB1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMATB1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMATB1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMATB1.Location = New System.Drawing.Point(10, 206)
        Me.chkMATB1.Name = "chkMATB1"
        Me.chkMATB1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMATB1.Size = New System.Drawing.Size(135, 17)
        Me.chkMATB1.TabIndex = 90
        Me.chkMATB1.Text = "MAT B1 provided"
        Me.chkMATB1.UseVisualStyleBackColor = False
        '
        'chkStillBorn
        '
        Me.chkStillBorn.BackColor = System.Drawing.SystemColors.Control
        Me.chkStillBorn.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkStillBorn.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkStillBorn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStillBorn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkStillBorn.Location = New System.Drawing.Point(151, 235)
        Me.chkStillBorn.Name = "chkStillBorn"
        Me.chkStillBorn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkStillBorn.Size = New System.Drawing.Size(123, 19)
        Me.chkStillBorn.TabIndex = 130
        Me.chkStillBorn.Text = "Child Stillborn"
        Me.chkStillBorn.UseVisualStyleBackColor = False
        '
        'chkEntitlementStopped
        '
        Me.chkEntitlementStopped.BackColor = System.Drawing.SystemColors.Control
        Me.chkEntitlementStopped.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkEntitlementStopped.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEntitlementStopped.Enabled = False
        Me.chkEntitlementStopped.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEntitlementStopped.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEntitlementStopped.Location = New System.Drawing.Point(151, 206)
        Me.chkEntitlementStopped.Name = "chkEntitlementStopped"
        Me.chkEntitlementStopped.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEntitlementStopped.Size = New System.Drawing.Size(123, 17)
        Me.chkEntitlementStopped.TabIndex = 100
        Me.chkEntitlementStopped.Text = "Entitlement Stopped"
        Me.chkEntitlementStopped.UseVisualStyleBackColor = False
        '
        'cboAbsenceType
        '
        Me.cboAbsenceType.BackColor = System.Drawing.SystemColors.Window
        Me.cboAbsenceType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAbsenceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAbsenceType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAbsenceType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAbsenceType.Location = New System.Drawing.Point(19, 153)
        Me.cboAbsenceType.Name = "cboAbsenceType"
        Me.cboAbsenceType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAbsenceType.Size = New System.Drawing.Size(57, 22)
        Me.cboAbsenceType.TabIndex = 30
        '
        'chkAdoption
        '
        Me.chkAdoption.BackColor = System.Drawing.SystemColors.Control
        Me.chkAdoption.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAdoption.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAdoption.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdoption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAdoption.Location = New System.Drawing.Point(330, 153)
        Me.chkAdoption.Name = "chkAdoption"
        Me.chkAdoption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAdoption.Size = New System.Drawing.Size(17, 17)
        Me.chkAdoption.TabIndex = 70
        Me.chkAdoption.Text = "Adoption"
        Me.chkAdoption.UseVisualStyleBackColor = False
        '
        '_optBasicPayAdjustment_2
        '
        Me._optBasicPayAdjustment_2.BackColor = System.Drawing.SystemColors.Control
        Me._optBasicPayAdjustment_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBasicPayAdjustment_2.Enabled = False
        Me._optBasicPayAdjustment_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBasicPayAdjustment_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBasicPayAdjustment.SetIndex(Me._optBasicPayAdjustment_2, CType(2, Short))
        Me._optBasicPayAdjustment_2.Location = New System.Drawing.Point(258, 313)
        Me._optBasicPayAdjustment_2.Name = "_optBasicPayAdjustment_2"
        Me._optBasicPayAdjustment_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBasicPayAdjustment_2.Size = New System.Drawing.Size(159, 17)
        Me._optBasicPayAdjustment_2.TabIndex = 190
        Me._optBasicPayAdjustment_2.TabStop = True
        Me._optBasicPayAdjustment_2.Text = "Pay Basic Pay as entered"
        Me._optBasicPayAdjustment_2.UseVisualStyleBackColor = False
        '
        '_optBasicPayAdjustment_1
        '
        Me._optBasicPayAdjustment_1.BackColor = System.Drawing.SystemColors.Control
        Me._optBasicPayAdjustment_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBasicPayAdjustment_1.Enabled = False
        Me._optBasicPayAdjustment_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBasicPayAdjustment_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBasicPayAdjustment.SetIndex(Me._optBasicPayAdjustment_1, CType(1, Short))
        Me._optBasicPayAdjustment_1.Location = New System.Drawing.Point(258, 297)
        Me._optBasicPayAdjustment_1.Name = "_optBasicPayAdjustment_1"
        Me._optBasicPayAdjustment_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBasicPayAdjustment_1.Size = New System.Drawing.Size(143, 17)
        Me._optBasicPayAdjustment_1.TabIndex = 180
        Me._optBasicPayAdjustment_1.TabStop = True
        Me._optBasicPayAdjustment_1.Text = "Do not Pay Basic Pay"
        Me._optBasicPayAdjustment_1.UseVisualStyleBackColor = False
        '
        '_optBasicPayAdjustment_0
        '
        Me._optBasicPayAdjustment_0.BackColor = System.Drawing.SystemColors.Control
        Me._optBasicPayAdjustment_0.Checked = True
        Me._optBasicPayAdjustment_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBasicPayAdjustment_0.Enabled = False
        Me._optBasicPayAdjustment_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBasicPayAdjustment_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBasicPayAdjustment.SetIndex(Me._optBasicPayAdjustment_0, CType(0, Short))
        Me._optBasicPayAdjustment_0.Location = New System.Drawing.Point(258, 281)
        Me._optBasicPayAdjustment_0.Name = "_optBasicPayAdjustment_0"
        Me._optBasicPayAdjustment_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBasicPayAdjustment_0.Size = New System.Drawing.Size(223, 17)
        Me._optBasicPayAdjustment_0.TabIndex = 170
        Me._optBasicPayAdjustment_0.TabStop = True
        Me._optBasicPayAdjustment_0.Text = "Reduce Standard Basic Pay by Statutory Pay"
        Me._optBasicPayAdjustment_0.UseVisualStyleBackColor = False
        '
        'cboEmployee
        '
        Me.cboEmployee.BackColor = System.Drawing.SystemColors.Window
        Me.cboEmployee.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEmployee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmployee.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmployee.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEmployee.Location = New System.Drawing.Point(114, 9)
        Me.cboEmployee.Name = "cboEmployee"
        Me.cboEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEmployee.Size = New System.Drawing.Size(153, 22)
        Me.cboEmployee.TabIndex = 10
        '
        'ilsIcons
        '
        Me.ilsIcons.ImageStream = CType(resources.GetObject("ilsIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilsIcons.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ilsIcons.Images.SetKeyName(0, "tick1")
        Me.ilsIcons.Images.SetKeyName(1, "tick2")
        Me.ilsIcons.Images.SetKeyName(2, "tick")
        Me.ilsIcons.Images.SetKeyName(3, "tick3")
        '
        'mecDateEntitlementStopped
        '
        Me.mecDateEntitlementStopped.AllowPromptAsInput = False
        Me.mecDateEntitlementStopped.Enabled = False
        Me.mecDateEntitlementStopped.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecDateEntitlementStopped.Location = New System.Drawing.Point(410, 206)
        Me.mecDateEntitlementStopped.Mask = mstr_DATE_MASK
        Me.mecDateEntitlementStopped.Name = "mecDateEntitlementStopped"
        Me.mecDateEntitlementStopped.Size = New System.Drawing.Size(73, 20)
        Me.mecDateEntitlementStopped.TabIndex = 110
        '
        'mecDateCertificateIssued
        '
        Me.mecDateCertificateIssued.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecDateCertificateIssued.Location = New System.Drawing.Point(378, 153)
        Me.mecDateCertificateIssued.Mask = mstr_DATE_MASK
        Me.mecDateCertificateIssued.Name = "mecDateCertificateIssued"
        Me.mecDateCertificateIssued.Size = New System.Drawing.Size(73, 20)
        Me.mecDateCertificateIssued.TabIndex = 80
        '
        'mecLeaveStart
        '
        Me.mecLeaveStart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecLeaveStart.Location = New System.Drawing.Point(242, 153)
        Me.mecLeaveStart.Mask = mstr_DATE_MASK
        Me.mecLeaveStart.Name = "mecLeaveStart"
        Me.mecLeaveStart.Size = New System.Drawing.Size(73, 20)
        Me.mecLeaveStart.TabIndex = 60
        '
        'mecActualDate
        '
        Me.mecActualDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecActualDate.Location = New System.Drawing.Point(162, 153)
        Me.mecActualDate.Mask = mstr_DATE_MASK
        Me.mecActualDate.Name = "mecActualDate"
        Me.mecActualDate.Size = New System.Drawing.Size(73, 20)
        Me.mecActualDate.TabIndex = 50
        '
        'lvwAbsence
        '
        Me.lvwAbsence.BackColor = System.Drawing.SystemColors.Window
        Me.lvwAbsence.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwAbsence.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwAbsence.LargeImageList = Me.ilsIcons
        Me.lvwAbsence.Location = New System.Drawing.Point(10, 73)
        Me.lvwAbsence.Name = "lvwAbsence"
        Me.lvwAbsence.Size = New System.Drawing.Size(473, 73)
        Me.lvwAbsence.SmallImageList = Me.ilsIcons
        Me.lvwAbsence.TabIndex = 20
        Me.lvwAbsence.UseCompatibleStateImageBehavior = False
        '
        'mecExpectedDate
        '
        Me.mecExpectedDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecExpectedDate.Location = New System.Drawing.Point(82, 153)
        Me.mecExpectedDate.Mask = mstr_DATE_MASK
        Me.mecExpectedDate.Name = "mecExpectedDate"
        Me.mecExpectedDate.Size = New System.Drawing.Size(73, 20)
        Me.mecExpectedDate.TabIndex = 40
        '
        'lblQualifyingWeek
        '
        Me.lblQualifyingWeek.BackColor = System.Drawing.Color.Transparent
        Me.lblQualifyingWeek.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblQualifyingWeek.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQualifyingWeek.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblQualifyingWeek.Location = New System.Drawing.Point(386, 177)
        Me.lblQualifyingWeek.Name = "lblQualifyingWeek"
        Me.lblQualifyingWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblQualifyingWeek.Size = New System.Drawing.Size(73, 17)
        Me.lblQualifyingWeek.TabIndex = 31
        '
        '_lblFormLabel_7
        '
        Me._lblFormLabel_7.BackColor = System.Drawing.Color.Transparent
        Me._lblFormLabel_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_7, CType(7, Short))
        Me._lblFormLabel_7.Location = New System.Drawing.Point(282, 177)
        Me._lblFormLabel_7.Name = "_lblFormLabel_7"
        Me._lblFormLabel_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_7.Size = New System.Drawing.Size(121, 17)
        Me._lblFormLabel_7.TabIndex = 15
        Me._lblFormLabel_7.Text = "Qualifying Week:"
        '
        'lin
        '
        Me.lin.BackColor = System.Drawing.SystemColors.WindowText
        Me.lin.Location = New System.Drawing.Point(10, 194)
        Me.lin.Name = "lin"
        Me.lin.Size = New System.Drawing.Size(472, 1)
        Me.lin.TabIndex = 32
        '
        'lblDateEntitlementStopped
        '
        Me.lblDateEntitlementStopped.BackColor = System.Drawing.SystemColors.Control
        Me.lblDateEntitlementStopped.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDateEntitlementStopped.Enabled = False
        Me.lblDateEntitlementStopped.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateEntitlementStopped.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDateEntitlementStopped.Location = New System.Drawing.Point(266, 206)
        Me.lblDateEntitlementStopped.Name = "lblDateEntitlementStopped"
        Me.lblDateEntitlementStopped.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDateEntitlementStopped.Size = New System.Drawing.Size(137, 17)
        Me.lblDateEntitlementStopped.TabIndex = 20
        Me.lblDateEntitlementStopped.Text = "Date Entitlement Stopped"
        Me.lblDateEntitlementStopped.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_6
        '
        Me._lblFormLabel_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_6, CType(6, Short))
        Me._lblFormLabel_6.Location = New System.Drawing.Point(378, 41)
        Me._lblFormLabel_6.Name = "_lblFormLabel_6"
        Me._lblFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_6.Size = New System.Drawing.Size(82, 41)
        Me._lblFormLabel_6.TabIndex = 7
        Me._lblFormLabel_6.Text = "Date Certificate Issued"
        Me._lblFormLabel_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblFormLabel_5
        '
        Me._lblFormLabel_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_5, CType(5, Short))
        Me._lblFormLabel_5.Location = New System.Drawing.Point(314, 49)
        Me._lblFormLabel_5.Name = "_lblFormLabel_5"
        Me._lblFormLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_5.Size = New System.Drawing.Size(57, 41)
        Me._lblFormLabel_5.TabIndex = 6
        Me._lblFormLabel_5.Text = "Adoption"
        Me._lblFormLabel_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblFormLabel_4
        '
        Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_4, CType(4, Short))
        Me._lblFormLabel_4.Location = New System.Drawing.Point(234, 49)
        Me._lblFormLabel_4.Name = "_lblFormLabel_4"
        Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_4.Size = New System.Drawing.Size(73, 41)
        Me._lblFormLabel_4.TabIndex = 5
        Me._lblFormLabel_4.Text = "Leave Start"
        Me._lblFormLabel_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblActualDate
        '
        Me.lblActualDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblActualDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblActualDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActualDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me.lblActualDate, CType(3, Short))
        Me.lblActualDate.Location = New System.Drawing.Point(162, 49)
        Me.lblActualDate.Name = "lblActualDate"
        Me.lblActualDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblActualDate.Size = New System.Drawing.Size(73, 41)
        Me.lblActualDate.TabIndex = 4
        Me.lblActualDate.Text = "Actual Date"
        Me.lblActualDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblExpectedDate
        '
        Me.lblExpectedDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblExpectedDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExpectedDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpectedDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me.lblExpectedDate, CType(1, Short))
        Me.lblExpectedDate.Location = New System.Drawing.Point(82, 41)
        Me.lblExpectedDate.Name = "lblExpectedDate"
        Me.lblExpectedDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExpectedDate.Size = New System.Drawing.Size(73, 33)
        Me.lblExpectedDate.TabIndex = 3
        Me.lblExpectedDate.Text = "Expected Date"
        Me.lblExpectedDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblFormLabel_0
        '
        Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_0, CType(0, Short))
        Me._lblFormLabel_0.Location = New System.Drawing.Point(18, 41)
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.Size = New System.Drawing.Size(57, 33)
        Me._lblFormLabel_0.TabIndex = 2
        Me._lblFormLabel_0.Text = "Absence Type"
        Me._lblFormLabel_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblBasicAdjustment
        '
        Me.lblBasicAdjustment.BackColor = System.Drawing.SystemColors.Control
        Me.lblBasicAdjustment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBasicAdjustment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBasicAdjustment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBasicAdjustment.Location = New System.Drawing.Point(255, 262)
        Me.lblBasicAdjustment.Name = "lblBasicAdjustment"
        Me.lblBasicAdjustment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBasicAdjustment.Size = New System.Drawing.Size(116, 16)
        Me.lblBasicAdjustment.TabIndex = 160
        Me.lblBasicAdjustment.Text = "Basic Pay Adjustment:"
        Me.lblBasicAdjustment.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_2
        '
        Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
        Me._lblFormLabel_2.Location = New System.Drawing.Point(10, 9)
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.Size = New System.Drawing.Size(94, 17)
        Me._lblFormLabel_2.TabIndex = 0
        Me._lblFormLabel_2.Text = "Select Employee:"
        '
        'lblKITSplitDays
        '
        Me.lblKITSplitDays.AutoSize = True
        Me.lblKITSplitDays.Location = New System.Drawing.Point(325, 240)
        Me.lblKITSplitDays.Name = "lblKITSplitDays"
        Me.lblKITSplitDays.Size = New System.Drawing.Size(78, 14)
        Me.lblKITSplitDays.TabIndex = 33
        Me.lblKITSplitDays.Text = "KIT days taken"
        '
        'txtKITDaysTaken
        '
        Me.txtKITDaysTaken.Location = New System.Drawing.Point(411, 234)
        Me.txtKITDaysTaken.Name = "txtKITDaysTaken"
        Me.txtKITDaysTaken.Size = New System.Drawing.Size(39, 20)
        Me.txtKITDaysTaken.TabIndex = 140
        '
        'cmdPartnersInfo
        '
        Me.cmdPartnersInfo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPartnersInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPartnersInfo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPartnersInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPartnersInfo.Location = New System.Drawing.Point(10, 339)
        Me.cmdPartnersInfo.Name = "cmdPartnersInfo"
        Me.cmdPartnersInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPartnersInfo.Size = New System.Drawing.Size(98, 40)
        Me.cmdPartnersInfo.TabIndex = 220
        Me.cmdPartnersInfo.Text = "&Partner's Information"
        Me.cmdPartnersInfo.UseVisualStyleBackColor = False
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.chkDeclarationProvided)
        Me.fraMain.Controls.Add(Me.txtSplitDaysTaken)
        Me.fraMain.Controls.Add(Me.btnSMPForecast)
        Me.fraMain.Controls.Add(Me.lblReturnToWorkDate)
        Me.fraMain.Controls.Add(Me.mecReturnToWorkDate)
        Me.fraMain.Controls.Add(Me.lblSMPStartDate)
        Me.fraMain.Controls.Add(Me.mecSMPStartDate)
        Me.fraMain.Controls.Add(Me.chkSelfCertProvided)
        Me.fraMain.Controls.Add(Me.cmdSave)
        Me.fraMain.Controls.Add(Me.cmdAddNew)
        Me.fraMain.Controls.Add(Me.cmdPartnersInfo)
        Me.fraMain.Controls.Add(Me.txtKITDaysTaken)
        Me.fraMain.Controls.Add(Me.lblKITSplitDays)
        Me.fraMain.Controls.Add(Me.chkCertificate)
        Me.fraMain.Controls.Add(Me.chkMATB1)
        Me.fraMain.Controls.Add(Me.chkStillBorn)
        Me.fraMain.Controls.Add(Me.chkEntitlementStopped)
        Me.fraMain.Controls.Add(Me.cboAbsenceType)
        Me.fraMain.Controls.Add(Me.chkAdoption)
        Me.fraMain.Controls.Add(Me._optBasicPayAdjustment_2)
        Me.fraMain.Controls.Add(Me._optBasicPayAdjustment_1)
        Me.fraMain.Controls.Add(Me._optBasicPayAdjustment_0)
        Me.fraMain.Controls.Add(Me.cmdUndo)
        Me.fraMain.Controls.Add(Me.cmdDelete)
        Me.fraMain.Controls.Add(Me.cmdClose)
        Me.fraMain.Controls.Add(Me.cboEmployee)
        Me.fraMain.Controls.Add(Me.mecDateEntitlementStopped)
        Me.fraMain.Controls.Add(Me.mecDateCertificateIssued)
        Me.fraMain.Controls.Add(Me.mecLeaveStart)
        Me.fraMain.Controls.Add(Me.mecActualDate)
        Me.fraMain.Controls.Add(Me.lvwAbsence)
        Me.fraMain.Controls.Add(Me.mecExpectedDate)
        Me.fraMain.Controls.Add(Me.lblQualifyingWeek)
        Me.fraMain.Controls.Add(Me._lblFormLabel_7)
        Me.fraMain.Controls.Add(Me.lin)
        Me.fraMain.Controls.Add(Me.lblDateEntitlementStopped)
        Me.fraMain.Controls.Add(Me._lblFormLabel_6)
        Me.fraMain.Controls.Add(Me._lblFormLabel_5)
        Me.fraMain.Controls.Add(Me._lblFormLabel_4)
        Me.fraMain.Controls.Add(Me.lblActualDate)
        Me.fraMain.Controls.Add(Me.lblExpectedDate)
        Me.fraMain.Controls.Add(Me._lblFormLabel_0)
        Me.fraMain.Controls.Add(Me.lblBasicAdjustment)
        Me.fraMain.Controls.Add(Me._lblFormLabel_2)
        Me.fraMain.Location = New System.Drawing.Point(3, 4)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(512, 386)
        Me.fraMain.TabIndex = 35
        Me.fraMain.TabStop = False
        '
        'chkDeclarationProvided
        '
        Me.chkDeclarationProvided.BackColor = System.Drawing.SystemColors.Control
        Me.chkDeclarationProvided.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDeclarationProvided.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDeclarationProvided.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDeclarationProvided.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDeclarationProvided.Location = New System.Drawing.Point(10, 253)
        Me.chkDeclarationProvided.Name = "chkDeclarationProvided"
        Me.chkDeclarationProvided.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDeclarationProvided.Size = New System.Drawing.Size(135, 17)
        Me.chkDeclarationProvided.TabIndex = 595
        Me.chkDeclarationProvided.Text = "Declaration Provided"
        Me.chkDeclarationProvided.UseVisualStyleBackColor = False
        Me.chkDeclarationProvided.Visible = False
        '
        'txtSplitDaysTaken
        '
        Me.txtSplitDaysTaken.BackColor = System.Drawing.SystemColors.Window
        Me.txtSplitDaysTaken.Location = New System.Drawing.Point(412, 255)
        Me.txtSplitDaysTaken.Name = "txtSplitDaysTaken"
        Me.txtSplitDaysTaken.Size = New System.Drawing.Size(39, 20)
        Me.txtSplitDaysTaken.TabIndex = 594
        Me.txtSplitDaysTaken.Visible = False
        '
        'btnSMPForecast
        '
        Me.btnSMPForecast.BackColor = System.Drawing.SystemColors.Control
        Me.btnSMPForecast.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSMPForecast.Enabled = False
        Me.btnSMPForecast.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSMPForecast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSMPForecast.Location = New System.Drawing.Point(9, 340)
        Me.btnSMPForecast.Name = "btnSMPForecast"
        Me.btnSMPForecast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSMPForecast.Size = New System.Drawing.Size(98, 40)
        Me.btnSMPForecast.TabIndex = 593
        Me.btnSMPForecast.Text = "&SMP Forecast Report"
        Me.btnSMPForecast.UseVisualStyleBackColor = False
        Me.btnSMPForecast.Visible = False
        '
        'lblReturnToWorkDate
        '
        Me.lblReturnToWorkDate.AutoSize = True
        Me.lblReturnToWorkDate.Location = New System.Drawing.Point(140, 294)
        Me.lblReturnToWorkDate.Name = "lblReturnToWorkDate"
        Me.lblReturnToWorkDate.Size = New System.Drawing.Size(106, 14)
        Me.lblReturnToWorkDate.TabIndex = 592
        Me.lblReturnToWorkDate.Text = "Return  to work date"
        '
        'mecReturnToWorkDate
        '
        Me.mecReturnToWorkDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecReturnToWorkDate.Location = New System.Drawing.Point(143, 310)
        Me.mecReturnToWorkDate.Mask = mstr_DATE_MASK
        Me.mecReturnToWorkDate.Name = "mecReturnToWorkDate"
        Me.mecReturnToWorkDate.Size = New System.Drawing.Size(73, 20)
        Me.mecReturnToWorkDate.TabIndex = 210
        '
        'lblSMPStartDate
        '
        Me.lblSMPStartDate.AutoSize = True
        Me.lblSMPStartDate.Location = New System.Drawing.Point(11, 293)
        Me.lblSMPStartDate.Name = "lblSMPStartDate"
        Me.lblSMPStartDate.Size = New System.Drawing.Size(79, 14)
        Me.lblSMPStartDate.TabIndex = 591
        Me.lblSMPStartDate.Text = "SMP Start Date"
        '
        'mecSMPStartDate
        '
        Me.mecSMPStartDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecSMPStartDate.Location = New System.Drawing.Point(13, 310)
        Me.mecSMPStartDate.Mask = mstr_DATE_MASK
        Me.mecSMPStartDate.Name = "mecSMPStartDate"
        Me.mecSMPStartDate.Size = New System.Drawing.Size(73, 20)
        Me.mecSMPStartDate.TabIndex = 200
        '
        'chkSelfCertProvided
        '
        Me.chkSelfCertProvided.BackColor = System.Drawing.SystemColors.Control
        Me.chkSelfCertProvided.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSelfCertProvided.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSelfCertProvided.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSelfCertProvided.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSelfCertProvided.Location = New System.Drawing.Point(10, 268)
        Me.chkSelfCertProvided.Name = "chkSelfCertProvided"
        Me.chkSelfCertProvided.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSelfCertProvided.Size = New System.Drawing.Size(135, 17)
        Me.chkSelfCertProvided.TabIndex = 150
        Me.chkSelfCertProvided.Text = "SC slip provided"
        Me.chkSelfCertProvided.UseVisualStyleBackColor = False
        '
        'fraPartner
        '
        Me.fraPartner.Controls.Add(Me.Label10)
        Me.fraPartner.Controls.Add(Me.txtNINumber)
        Me.fraPartner.Controls.Add(Me.cmdOk)
        Me.fraPartner.Controls.Add(Me.Label9)
        Me.fraPartner.Controls.Add(Me.mecDeathDate)
        Me.fraPartner.Controls.Add(Me.chkDeceased)
        Me.fraPartner.Controls.Add(Me.txtCompanyName)
        Me.fraPartner.Controls.Add(Me.Label6)
        Me.fraPartner.Controls.Add(Me.txtCoAdd1)
        Me.fraPartner.Controls.Add(Me.txtCoAdd2)
        Me.fraPartner.Controls.Add(Me.txtCoAdd3)
        Me.fraPartner.Controls.Add(Me.txtCoAdd4)
        Me.fraPartner.Controls.Add(Me.txtCoPostCode)
        Me.fraPartner.Controls.Add(Me.Label4)
        Me.fraPartner.Controls.Add(Me.Label5)
        Me.fraPartner.Controls.Add(Me.txtSurname)
        Me.fraPartner.Controls.Add(Me.txtForenames)
        Me.fraPartner.Controls.Add(Me.Label2)
        Me.fraPartner.Controls.Add(Me.Label3)
        Me.fraPartner.Controls.Add(Me.txtAdd1)
        Me.fraPartner.Controls.Add(Me.txtAdd2)
        Me.fraPartner.Controls.Add(Me.txtAdd3)
        Me.fraPartner.Controls.Add(Me.txtAdd4)
        Me.fraPartner.Controls.Add(Me.txtPostCode)
        Me.fraPartner.Controls.Add(Me._lblFormLabel_8)
        Me.fraPartner.Controls.Add(Me._lblFormLabel_9)
        Me.fraPartner.Location = New System.Drawing.Point(3, 4)
        Me.fraPartner.Name = "fraPartner"
        Me.fraPartner.Size = New System.Drawing.Size(512, 386)
        Me.fraPartner.TabIndex = 36
        Me.fraPartner.TabStop = False
        Me.fraPartner.Text = "Partner Information"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 259)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 14)
        Me.Label10.TabIndex = 682
        Me.Label10.Text = "NI Number"
        '
        'txtNINumber
        '
        Me.txtNINumber.AcceptsReturn = True
        Me.txtNINumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtNINumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNINumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNINumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNINumber.Location = New System.Drawing.Point(104, 253)
        Me.txtNINumber.MaxLength = 10
        Me.txtNINumber.Name = "txtNINumber"
        Me.txtNINumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNINumber.Size = New System.Drawing.Size(112, 20)
        Me.txtNINumber.TabIndex = 575
        Me.txtNINumber.Tag = ""
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(429, 339)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(71, 37)
        Me.cmdOk.TabIndex = 680
        Me.cmdOk.Text = "&Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(141, 296)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 14)
        Me.Label9.TabIndex = 467
        Me.Label9.Text = "Death date"
        '
        'mecDeathDate
        '
        Me.mecDeathDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecDeathDate.Location = New System.Drawing.Point(142, 313)
        Me.mecDeathDate.Mask = mstr_DATE_MASK
        Me.mecDeathDate.Name = "mecDeathDate"
        Me.mecDeathDate.Size = New System.Drawing.Size(73, 20)
        Me.mecDeathDate.TabIndex = 610
        '
        'chkDeceased
        '
        Me.chkDeceased.AutoSize = True
        Me.chkDeceased.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkDeceased.Location = New System.Drawing.Point(28, 313)
        Me.chkDeceased.Name = "chkDeceased"
        Me.chkDeceased.Size = New System.Drawing.Size(75, 18)
        Me.chkDeceased.TabIndex = 600
        Me.chkDeceased.Text = "Deceased"
        Me.chkDeceased.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkDeceased.UseVisualStyleBackColor = True
        '
        'txtCompanyName
        '
        Me.txtCompanyName.AcceptsReturn = True
        Me.txtCompanyName.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompanyName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompanyName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompanyName.Location = New System.Drawing.Point(289, 34)
        Me.txtCompanyName.MaxLength = 35
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompanyName.Size = New System.Drawing.Size(193, 20)
        Me.txtCompanyName.TabIndex = 620
        Me.txtCompanyName.Tag = "Surname|0"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(290, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(162, 16)
        Me.Label6.TabIndex = 460
        Me.Label6.Text = "Employer's Company Name"
        '
        'txtCoAdd1
        '
        Me.txtCoAdd1.AcceptsReturn = True
        Me.txtCoAdd1.BackColor = System.Drawing.SystemColors.Window
        Me.txtCoAdd1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCoAdd1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoAdd1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCoAdd1.Location = New System.Drawing.Point(290, 121)
        Me.txtCoAdd1.MaxLength = 35
        Me.txtCoAdd1.Name = "txtCoAdd1"
        Me.txtCoAdd1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCoAdd1.Size = New System.Drawing.Size(193, 20)
        Me.txtCoAdd1.TabIndex = 630
        Me.txtCoAdd1.Tag = "EmployeeAddress|1"
        '
        'txtCoAdd2
        '
        Me.txtCoAdd2.AcceptsReturn = True
        Me.txtCoAdd2.BackColor = System.Drawing.SystemColors.Window
        Me.txtCoAdd2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCoAdd2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoAdd2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCoAdd2.Location = New System.Drawing.Point(290, 143)
        Me.txtCoAdd2.MaxLength = 35
        Me.txtCoAdd2.Name = "txtCoAdd2"
        Me.txtCoAdd2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCoAdd2.Size = New System.Drawing.Size(193, 20)
        Me.txtCoAdd2.TabIndex = 640
        '
        'txtCoAdd3
        '
        Me.txtCoAdd3.AcceptsReturn = True
        Me.txtCoAdd3.BackColor = System.Drawing.SystemColors.Window
        Me.txtCoAdd3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCoAdd3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoAdd3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCoAdd3.Location = New System.Drawing.Point(290, 165)
        Me.txtCoAdd3.MaxLength = 35
        Me.txtCoAdd3.Name = "txtCoAdd3"
        Me.txtCoAdd3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCoAdd3.Size = New System.Drawing.Size(193, 20)
        Me.txtCoAdd3.TabIndex = 650
        '
        'txtCoAdd4
        '
        Me.txtCoAdd4.AcceptsReturn = True
        Me.txtCoAdd4.BackColor = System.Drawing.SystemColors.Window
        Me.txtCoAdd4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCoAdd4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoAdd4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCoAdd4.Location = New System.Drawing.Point(290, 187)
        Me.txtCoAdd4.MaxLength = 35
        Me.txtCoAdd4.Name = "txtCoAdd4"
        Me.txtCoAdd4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCoAdd4.Size = New System.Drawing.Size(193, 20)
        Me.txtCoAdd4.TabIndex = 660
        '
        'txtCoPostCode
        '
        Me.txtCoPostCode.AcceptsReturn = True
        Me.txtCoPostCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtCoPostCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCoPostCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoPostCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCoPostCode.Location = New System.Drawing.Point(410, 209)
        Me.txtCoPostCode.MaxLength = 8
        Me.txtCoPostCode.Name = "txtCoPostCode"
        Me.txtCoPostCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCoPostCode.Size = New System.Drawing.Size(73, 20)
        Me.txtCoPostCode.TabIndex = 670
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(290, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(186, 17)
        Me.Label4.TabIndex = 453
        Me.Label4.Text = "Employer's Company Address"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(338, 212)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(64, 17)
        Me.Label5.TabIndex = 452
        Me.Label5.Text = "PostCode"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSurname
        '
        Me.txtSurname.AcceptsReturn = True
        Me.txtSurname.BackColor = System.Drawing.SystemColors.Window
        Me.txtSurname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSurname.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSurname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSurname.Location = New System.Drawing.Point(22, 33)
        Me.txtSurname.MaxLength = 35
        Me.txtSurname.Name = "txtSurname"
        Me.txtSurname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSurname.Size = New System.Drawing.Size(193, 20)
        Me.txtSurname.TabIndex = 510
        Me.txtSurname.Tag = "Surname|0"
        '
        'txtForenames
        '
        Me.txtForenames.AcceptsReturn = True
        Me.txtForenames.BackColor = System.Drawing.SystemColors.Window
        Me.txtForenames.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtForenames.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtForenames.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtForenames.Location = New System.Drawing.Point(22, 73)
        Me.txtForenames.MaxLength = 50
        Me.txtForenames.Name = "txtForenames"
        Me.txtForenames.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtForenames.Size = New System.Drawing.Size(193, 20)
        Me.txtForenames.TabIndex = 520
        Me.txtForenames.Tag = "Forenames|0"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(23, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(68, 16)
        Me.Label2.TabIndex = 451
        Me.Label2.Text = "Surname"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(23, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(68, 17)
        Me.Label3.TabIndex = 450
        Me.Label3.Text = "Forenames"
        '
        'txtAdd1
        '
        Me.txtAdd1.AcceptsReturn = True
        Me.txtAdd1.BackColor = System.Drawing.SystemColors.Window
        Me.txtAdd1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAdd1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdd1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAdd1.Location = New System.Drawing.Point(23, 121)
        Me.txtAdd1.MaxLength = 35
        Me.txtAdd1.Name = "txtAdd1"
        Me.txtAdd1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAdd1.Size = New System.Drawing.Size(193, 20)
        Me.txtAdd1.TabIndex = 530
        Me.txtAdd1.Tag = "EmployeeAddress|1"
        '
        'txtAdd2
        '
        Me.txtAdd2.AcceptsReturn = True
        Me.txtAdd2.BackColor = System.Drawing.SystemColors.Window
        Me.txtAdd2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAdd2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdd2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAdd2.Location = New System.Drawing.Point(23, 143)
        Me.txtAdd2.MaxLength = 35
        Me.txtAdd2.Name = "txtAdd2"
        Me.txtAdd2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAdd2.Size = New System.Drawing.Size(193, 20)
        Me.txtAdd2.TabIndex = 540
        '
        'txtAdd3
        '
        Me.txtAdd3.AcceptsReturn = True
        Me.txtAdd3.BackColor = System.Drawing.SystemColors.Window
        Me.txtAdd3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAdd3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdd3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAdd3.Location = New System.Drawing.Point(23, 165)
        Me.txtAdd3.MaxLength = 35
        Me.txtAdd3.Name = "txtAdd3"
        Me.txtAdd3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAdd3.Size = New System.Drawing.Size(193, 20)
        Me.txtAdd3.TabIndex = 550
        '
        'txtAdd4
        '
        Me.txtAdd4.AcceptsReturn = True
        Me.txtAdd4.BackColor = System.Drawing.SystemColors.Window
        Me.txtAdd4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAdd4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdd4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAdd4.Location = New System.Drawing.Point(23, 187)
        Me.txtAdd4.MaxLength = 35
        Me.txtAdd4.Name = "txtAdd4"
        Me.txtAdd4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAdd4.Size = New System.Drawing.Size(193, 20)
        Me.txtAdd4.TabIndex = 560
        '
        'txtPostCode
        '
        Me.txtPostCode.AcceptsReturn = True
        Me.txtPostCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtPostCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPostCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPostCode.Location = New System.Drawing.Point(143, 209)
        Me.txtPostCode.MaxLength = 8
        Me.txtPostCode.Name = "txtPostCode"
        Me.txtPostCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPostCode.Size = New System.Drawing.Size(73, 20)
        Me.txtPostCode.TabIndex = 570
        '
        '_lblFormLabel_8
        '
        Me._lblFormLabel_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_8.Location = New System.Drawing.Point(23, 104)
        Me._lblFormLabel_8.Name = "_lblFormLabel_8"
        Me._lblFormLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_8.Size = New System.Drawing.Size(122, 17)
        Me._lblFormLabel_8.TabIndex = 442
        Me._lblFormLabel_8.Text = "Address"
        '
        '_lblFormLabel_9
        '
        Me._lblFormLabel_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_9.Location = New System.Drawing.Point(71, 214)
        Me._lblFormLabel_9.Name = "_lblFormLabel_9"
        Me._lblFormLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_9.Size = New System.Drawing.Size(64, 17)
        Me._lblFormLabel_9.TabIndex = 441
        Me._lblFormLabel_9.Text = "PostCode"
        Me._lblFormLabel_9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmAbsenceRecording
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(518, 393)
        Me.Controls.Add(Me.fraMain)
        Me.Controls.Add(Me.fraPartner)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 28)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbsenceRecording"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Absence Recording"
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optBasicPayAdjustment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.fraPartner.ResumeLayout(False)
        Me.fraPartner.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
