<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBenefitInKindCar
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
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.pnlSelect = New System.Windows.Forms.Panel
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.cboRegistrationNumber = New System.Windows.Forms.ComboBox
        Me.mecDateFreeFuelProvided = New System.Windows.Forms.MaskedTextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.mecDateFreeFuelWithdrawn = New System.Windows.Forms.MaskedTextBox
        Me.mecAvailableTo = New System.Windows.Forms.MaskedTextBox
        Me.mecAvailableFrom = New System.Windows.Forms.MaskedTextBox
        Me.mecDateFirstRegistered = New System.Windows.Forms.MaskedTextBox
        Me.txtCashEquivalentOfFuel = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtCashEquivalentOfCar = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.chkFreeFuelReinstated = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtPaymentForPrivateUse = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtCapitalContributions = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtAccessories = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtListPrice = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkNoApprovedCO2EmissionsFigure = New System.Windows.Forms.CheckBox
        Me.cboFuelType = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtRegistrationNumber = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtEngineSize = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMakeandModel = New System.Windows.Forms.TextBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblFirstElement = New System.Windows.Forms.Label
        Me.pnlNotification = New System.Windows.Forms.Panel
        Me.lnkNotificationClose = New System.Windows.Forms.LinkLabel
        Me.lnkNotificationDetails = New System.Windows.Forms.LinkLabel
        Me.lblNotificationDescription = New System.Windows.Forms.Label
        Me.txtCO2EmissionsFigure = New System.Windows.Forms.TextBox
        Me.lblValue1 = New System.Windows.Forms.Label
        Me.lblValue2 = New System.Windows.Forms.Label
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.lblHeaderTitle = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.btnDeleteCar = New System.Windows.Forms.Button
        Me.btnAddCar = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.pnlHR = New System.Windows.Forms.Panel
        Me.pnlMain.SuspendLayout()
        Me.pnlSelect.SuspendLayout()
        Me.pnlNotification.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.BackColor = System.Drawing.Color.White
        Me.pnlMain.Controls.Add(Me.pnlSelect)
        Me.pnlMain.Controls.Add(Me.mecDateFreeFuelProvided)
        Me.pnlMain.Controls.Add(Me.Label16)
        Me.pnlMain.Controls.Add(Me.Label15)
        Me.pnlMain.Controls.Add(Me.Label14)
        Me.pnlMain.Controls.Add(Me.mecDateFreeFuelWithdrawn)
        Me.pnlMain.Controls.Add(Me.mecAvailableTo)
        Me.pnlMain.Controls.Add(Me.mecAvailableFrom)
        Me.pnlMain.Controls.Add(Me.mecDateFirstRegistered)
        Me.pnlMain.Controls.Add(Me.txtCashEquivalentOfFuel)
        Me.pnlMain.Controls.Add(Me.Label12)
        Me.pnlMain.Controls.Add(Me.txtCashEquivalentOfCar)
        Me.pnlMain.Controls.Add(Me.Label10)
        Me.pnlMain.Controls.Add(Me.chkFreeFuelReinstated)
        Me.pnlMain.Controls.Add(Me.Label11)
        Me.pnlMain.Controls.Add(Me.txtPaymentForPrivateUse)
        Me.pnlMain.Controls.Add(Me.Label9)
        Me.pnlMain.Controls.Add(Me.txtCapitalContributions)
        Me.pnlMain.Controls.Add(Me.Label8)
        Me.pnlMain.Controls.Add(Me.txtAccessories)
        Me.pnlMain.Controls.Add(Me.Label7)
        Me.pnlMain.Controls.Add(Me.txtListPrice)
        Me.pnlMain.Controls.Add(Me.Label6)
        Me.pnlMain.Controls.Add(Me.chkNoApprovedCO2EmissionsFigure)
        Me.pnlMain.Controls.Add(Me.cboFuelType)
        Me.pnlMain.Controls.Add(Me.Label5)
        Me.pnlMain.Controls.Add(Me.Label4)
        Me.pnlMain.Controls.Add(Me.Label3)
        Me.pnlMain.Controls.Add(Me.txtRegistrationNumber)
        Me.pnlMain.Controls.Add(Me.Label2)
        Me.pnlMain.Controls.Add(Me.txtEngineSize)
        Me.pnlMain.Controls.Add(Me.Label1)
        Me.pnlMain.Controls.Add(Me.txtMakeandModel)
        Me.pnlMain.Controls.Add(Me.lblDescription)
        Me.pnlMain.Controls.Add(Me.lblFirstElement)
        Me.pnlMain.Controls.Add(Me.pnlNotification)
        Me.pnlMain.Controls.Add(Me.txtCO2EmissionsFigure)
        Me.pnlMain.Controls.Add(Me.lblValue1)
        Me.pnlMain.Controls.Add(Me.lblValue2)
        Me.pnlMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlMain.Location = New System.Drawing.Point(0, 70)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1039, 563)
        Me.pnlMain.TabIndex = 110
        '
        'pnlSelect
        '
        Me.pnlSelect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSelect.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlSelect.Controls.Add(Me.Label18)
        Me.pnlSelect.Controls.Add(Me.Label17)
        Me.pnlSelect.Controls.Add(Me.cboRegistrationNumber)
        Me.pnlSelect.Location = New System.Drawing.Point(-31, 0)
        Me.pnlSelect.Name = "pnlSelect"
        Me.pnlSelect.Size = New System.Drawing.Size(1070, 42)
        Me.pnlSelect.TabIndex = 129
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(797, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(261, 20)
        Me.Label18.TabIndex = 179
        Me.Label18.Tag = ""
        Me.Label18.Text = "Key: Fields in bold are mandatory"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label17.Location = New System.Drawing.Point(100, 9)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(233, 20)
        Me.Label17.TabIndex = 172
        Me.Label17.Tag = "c"
        Me.Label17.Text = "Select car by registration number:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboRegistrationNumber
        '
        Me.cboRegistrationNumber.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboRegistrationNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboRegistrationNumber.FormattingEnabled = True
        Me.cboRegistrationNumber.Location = New System.Drawing.Point(344, 9)
        Me.cboRegistrationNumber.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboRegistrationNumber.Name = "cboRegistrationNumber"
        Me.cboRegistrationNumber.Size = New System.Drawing.Size(276, 23)
        Me.cboRegistrationNumber.TabIndex = 172
        '
        'mecDateFreeFuelProvided
        '
        Me.mecDateFreeFuelProvided.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.mecDateFreeFuelProvided.Location = New System.Drawing.Point(313, 481)
        Me.mecDateFreeFuelProvided.Mask = "##/##/####"
        Me.mecDateFreeFuelProvided.Name = "mecDateFreeFuelProvided"
        Me.mecDateFreeFuelProvided.Size = New System.Drawing.Size(97, 23)
        Me.mecDateFreeFuelProvided.TabIndex = 14
        Me.mecDateFreeFuelProvided.Tag = ""
        Me.mecDateFreeFuelProvided.ValidatingType = GetType(Date)
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label16.Location = New System.Drawing.Point(72, 483)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(230, 20)
        Me.Label16.TabIndex = 178
        Me.Label16.Tag = "controltitle"
        Me.Label16.Text = "Date free fuel provided:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label15.Location = New System.Drawing.Point(525, 227)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(23, 20)
        Me.Label15.TabIndex = 177
        Me.Label15.Tag = "controltitle"
        Me.Label15.Text = "cc"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label14.Location = New System.Drawing.Point(525, 184)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 20)
        Me.Label14.TabIndex = 176
        Me.Label14.Tag = "controltitle"
        Me.Label14.Text = "g/km"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mecDateFreeFuelWithdrawn
        '
        Me.mecDateFreeFuelWithdrawn.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.mecDateFreeFuelWithdrawn.Location = New System.Drawing.Point(857, 484)
        Me.mecDateFreeFuelWithdrawn.Mask = "##/##/####"
        Me.mecDateFreeFuelWithdrawn.Name = "mecDateFreeFuelWithdrawn"
        Me.mecDateFreeFuelWithdrawn.Size = New System.Drawing.Size(97, 23)
        Me.mecDateFreeFuelWithdrawn.TabIndex = 15
        Me.mecDateFreeFuelWithdrawn.Tag = ""
        '
        'mecAvailableTo
        '
        Me.mecAvailableTo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.mecAvailableTo.Location = New System.Drawing.Point(857, 266)
        Me.mecAvailableTo.Mask = "##/##/####"
        Me.mecAvailableTo.Name = "mecAvailableTo"
        Me.mecAvailableTo.Size = New System.Drawing.Size(97, 23)
        Me.mecAvailableTo.TabIndex = 9
        Me.mecAvailableTo.Tag = ""
        '
        'mecAvailableFrom
        '
        Me.mecAvailableFrom.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.mecAvailableFrom.Location = New System.Drawing.Point(313, 266)
        Me.mecAvailableFrom.Mask = "##/##/####"
        Me.mecAvailableFrom.Name = "mecAvailableFrom"
        Me.mecAvailableFrom.Size = New System.Drawing.Size(97, 23)
        Me.mecAvailableFrom.TabIndex = 8
        Me.mecAvailableFrom.Tag = "!"
        Me.mecAvailableFrom.ValidatingType = GetType(Date)
        '
        'mecDateFirstRegistered
        '
        Me.mecDateFirstRegistered.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.mecDateFirstRegistered.Location = New System.Drawing.Point(313, 143)
        Me.mecDateFirstRegistered.Mask = "##/##/####"
        Me.mecDateFirstRegistered.Name = "mecDateFirstRegistered"
        Me.mecDateFirstRegistered.Size = New System.Drawing.Size(97, 23)
        Me.mecDateFirstRegistered.TabIndex = 3
        Me.mecDateFirstRegistered.Tag = "controltitle"
        '
        'txtCashEquivalentOfFuel
        '
        Me.txtCashEquivalentOfFuel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtCashEquivalentOfFuel.Location = New System.Drawing.Point(748, 524)
        Me.txtCashEquivalentOfFuel.Name = "txtCashEquivalentOfFuel"
        Me.txtCashEquivalentOfFuel.Size = New System.Drawing.Size(206, 23)
        Me.txtCashEquivalentOfFuel.TabIndex = 17
        Me.txtCashEquivalentOfFuel.Tag = "_decimal"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label12.Location = New System.Drawing.Point(558, 527)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(184, 20)
        Me.Label12.TabIndex = 172
        Me.Label12.Tag = "c"
        Me.Label12.Text = "Cash equivalent of fuel:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCashEquivalentOfCar
        '
        Me.txtCashEquivalentOfCar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtCashEquivalentOfCar.Location = New System.Drawing.Point(313, 524)
        Me.txtCashEquivalentOfCar.Name = "txtCashEquivalentOfCar"
        Me.txtCashEquivalentOfCar.Size = New System.Drawing.Size(206, 23)
        Me.txtCashEquivalentOfCar.TabIndex = 16
        Me.txtCashEquivalentOfCar.Tag = "!_decimal"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(72, 527)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(230, 20)
        Me.Label10.TabIndex = 170
        Me.Label10.Tag = "c"
        Me.Label10.Text = "Cash equivalent of car:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkFreeFuelReinstated
        '
        Me.chkFreeFuelReinstated.AutoSize = True
        Me.chkFreeFuelReinstated.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFreeFuelReinstated.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.chkFreeFuelReinstated.Location = New System.Drawing.Point(799, 439)
        Me.chkFreeFuelReinstated.Name = "chkFreeFuelReinstated"
        Me.chkFreeFuelReinstated.Size = New System.Drawing.Size(155, 24)
        Me.chkFreeFuelReinstated.TabIndex = 15
        Me.chkFreeFuelReinstated.Tag = "controltitle"
        Me.chkFreeFuelReinstated.Text = "Free fuel reinstated"
        Me.chkFreeFuelReinstated.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFreeFuelReinstated.UseVisualStyleBackColor = True
        Me.chkFreeFuelReinstated.Visible = False
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label11.Location = New System.Drawing.Point(616, 487)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(230, 20)
        Me.Label11.TabIndex = 165
        Me.Label11.Tag = "controltitle"
        Me.Label11.Text = "Date free fuel withdrawn:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPaymentForPrivateUse
        '
        Me.txtPaymentForPrivateUse.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtPaymentForPrivateUse.Location = New System.Drawing.Point(313, 436)
        Me.txtPaymentForPrivateUse.Name = "txtPaymentForPrivateUse"
        Me.txtPaymentForPrivateUse.Size = New System.Drawing.Size(206, 23)
        Me.txtPaymentForPrivateUse.TabIndex = 13
        Me.txtPaymentForPrivateUse.Tag = "_decimal"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label9.Location = New System.Drawing.Point(72, 439)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(230, 20)
        Me.Label9.TabIndex = 164
        Me.Label9.Tag = "controltitle"
        Me.Label9.Text = "Payment for private use:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCapitalContributions
        '
        Me.txtCapitalContributions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtCapitalContributions.Location = New System.Drawing.Point(313, 391)
        Me.txtCapitalContributions.Name = "txtCapitalContributions"
        Me.txtCapitalContributions.Size = New System.Drawing.Size(206, 23)
        Me.txtCapitalContributions.TabIndex = 12
        Me.txtCapitalContributions.Tag = "_decimal"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label8.Location = New System.Drawing.Point(72, 390)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(230, 20)
        Me.Label8.TabIndex = 162
        Me.Label8.Tag = "controltitle"
        Me.Label8.Text = "Capital contributions:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAccessories
        '
        Me.txtAccessories.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtAccessories.Location = New System.Drawing.Point(313, 349)
        Me.txtAccessories.Name = "txtAccessories"
        Me.txtAccessories.Size = New System.Drawing.Size(206, 23)
        Me.txtAccessories.TabIndex = 11
        Me.txtAccessories.Tag = "_decimal"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label7.Location = New System.Drawing.Point(72, 348)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(230, 20)
        Me.Label7.TabIndex = 160
        Me.Label7.Tag = "controltitle"
        Me.Label7.Text = "Accessories Amount:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtListPrice
        '
        Me.txtListPrice.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtListPrice.Location = New System.Drawing.Point(313, 309)
        Me.txtListPrice.Name = "txtListPrice"
        Me.txtListPrice.Size = New System.Drawing.Size(206, 23)
        Me.txtListPrice.TabIndex = 10
        Me.txtListPrice.Tag = "!_decimal"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(72, 308)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(230, 20)
        Me.Label6.TabIndex = 158
        Me.Label6.Tag = ""
        Me.Label6.Text = "List price:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkNoApprovedCO2EmissionsFigure
        '
        Me.chkNoApprovedCO2EmissionsFigure.AutoSize = True
        Me.chkNoApprovedCO2EmissionsFigure.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNoApprovedCO2EmissionsFigure.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.chkNoApprovedCO2EmissionsFigure.Location = New System.Drawing.Point(692, 180)
        Me.chkNoApprovedCO2EmissionsFigure.Name = "chkNoApprovedCO2EmissionsFigure"
        Me.chkNoApprovedCO2EmissionsFigure.Size = New System.Drawing.Size(262, 24)
        Me.chkNoApprovedCO2EmissionsFigure.TabIndex = 5
        Me.chkNoApprovedCO2EmissionsFigure.Tag = "controltitle"
        Me.chkNoApprovedCO2EmissionsFigure.Text = "No approved CO2 emissions figure:"
        Me.chkNoApprovedCO2EmissionsFigure.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNoApprovedCO2EmissionsFigure.UseVisualStyleBackColor = True
        '
        'cboFuelType
        '
        Me.cboFuelType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFuelType.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cboFuelType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboFuelType.FormattingEnabled = True
        Me.cboFuelType.Location = New System.Drawing.Point(748, 224)
        Me.cboFuelType.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboFuelType.Name = "cboFuelType"
        Me.cboFuelType.Size = New System.Drawing.Size(206, 23)
        Me.cboFuelType.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(569, 227)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(168, 20)
        Me.Label5.TabIndex = 141
        Me.Label5.Tag = ""
        Me.Label5.Text = "Fuel type:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label4.Location = New System.Drawing.Point(707, 269)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(146, 20)
        Me.Label4.TabIndex = 139
        Me.Label4.Tag = "controltitle"
        Me.Label4.Text = "Available to date:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(72, 269)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(230, 20)
        Me.Label3.TabIndex = 137
        Me.Label3.Tag = ""
        Me.Label3.Text = "Available from date:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRegistrationNumber
        '
        Me.txtRegistrationNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRegistrationNumber.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtRegistrationNumber.Location = New System.Drawing.Point(313, 64)
        Me.txtRegistrationNumber.MaxLength = 56
        Me.txtRegistrationNumber.Name = "txtRegistrationNumber"
        Me.txtRegistrationNumber.Size = New System.Drawing.Size(206, 23)
        Me.txtRegistrationNumber.TabIndex = 1
        Me.txtRegistrationNumber.Tag = "!"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(72, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(230, 20)
        Me.Label2.TabIndex = 135
        Me.Label2.Tag = ""
        Me.Label2.Text = "Registration number:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEngineSize
        '
        Me.txtEngineSize.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtEngineSize.Location = New System.Drawing.Point(313, 224)
        Me.txtEngineSize.MaxLength = 10
        Me.txtEngineSize.Name = "txtEngineSize"
        Me.txtEngineSize.Size = New System.Drawing.Size(206, 23)
        Me.txtEngineSize.TabIndex = 6
        Me.txtEngineSize.Tag = "_digit"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(72, 227)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(230, 20)
        Me.Label1.TabIndex = 133
        Me.Label1.Tag = ""
        Me.Label1.Text = "Engine size:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMakeandModel
        '
        Me.txtMakeandModel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtMakeandModel.Location = New System.Drawing.Point(313, 104)
        Me.txtMakeandModel.MaxLength = 35
        Me.txtMakeandModel.Name = "txtMakeandModel"
        Me.txtMakeandModel.Size = New System.Drawing.Size(641, 23)
        Me.txtMakeandModel.TabIndex = 2
        Me.txtMakeandModel.Tag = "!"
        '
        'lblDescription
        '
        Me.lblDescription.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblDescription.Location = New System.Drawing.Point(72, 107)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(230, 20)
        Me.lblDescription.TabIndex = 131
        Me.lblDescription.Tag = ""
        Me.lblDescription.Text = "Make and model:"
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFirstElement
        '
        Me.lblFirstElement.AutoSize = True
        Me.lblFirstElement.Location = New System.Drawing.Point(0, 0)
        Me.lblFirstElement.Name = "lblFirstElement"
        Me.lblFirstElement.Size = New System.Drawing.Size(0, 17)
        Me.lblFirstElement.TabIndex = 129
        '
        'pnlNotification
        '
        Me.pnlNotification.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlNotification.BackColor = System.Drawing.Color.DodgerBlue
        Me.pnlNotification.Controls.Add(Me.lnkNotificationClose)
        Me.pnlNotification.Controls.Add(Me.lnkNotificationDetails)
        Me.pnlNotification.Controls.Add(Me.lblNotificationDescription)
        Me.pnlNotification.Location = New System.Drawing.Point(-31, 0)
        Me.pnlNotification.Name = "pnlNotification"
        Me.pnlNotification.Size = New System.Drawing.Size(1070, 42)
        Me.pnlNotification.TabIndex = 128
        '
        'lnkNotificationClose
        '
        Me.lnkNotificationClose.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkNotificationClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkNotificationClose.AutoSize = True
        Me.lnkNotificationClose.DisabledLinkColor = System.Drawing.Color.White
        Me.lnkNotificationClose.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lnkNotificationClose.ForeColor = System.Drawing.Color.White
        Me.lnkNotificationClose.LinkColor = System.Drawing.Color.White
        Me.lnkNotificationClose.Location = New System.Drawing.Point(1012, 12)
        Me.lnkNotificationClose.Name = "lnkNotificationClose"
        Me.lnkNotificationClose.Size = New System.Drawing.Size(46, 20)
        Me.lnkNotificationClose.TabIndex = 3
        Me.lnkNotificationClose.TabStop = True
        Me.lnkNotificationClose.Text = "Close"
        '
        'lnkNotificationDetails
        '
        Me.lnkNotificationDetails.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.AutoSize = True
        Me.lnkNotificationDetails.DisabledLinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lnkNotificationDetails.ForeColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.LinkColor = System.Drawing.Color.White
        Me.lnkNotificationDetails.Location = New System.Drawing.Point(235, 12)
        Me.lnkNotificationDetails.Name = "lnkNotificationDetails"
        Me.lnkNotificationDetails.Size = New System.Drawing.Size(89, 20)
        Me.lnkNotificationDetails.TabIndex = 2
        Me.lnkNotificationDetails.TabStop = True
        Me.lnkNotificationDetails.Text = "View Errors"
        '
        'lblNotificationDescription
        '
        Me.lblNotificationDescription.AutoSize = True
        Me.lblNotificationDescription.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblNotificationDescription.ForeColor = System.Drawing.Color.White
        Me.lblNotificationDescription.Location = New System.Drawing.Point(44, 12)
        Me.lblNotificationDescription.Name = "lblNotificationDescription"
        Me.lblNotificationDescription.Size = New System.Drawing.Size(190, 20)
        Me.lblNotificationDescription.TabIndex = 1
        Me.lblNotificationDescription.Tag = "nostyle"
        Me.lblNotificationDescription.Text = "lblNotificationDescription"
        '
        'txtCO2EmissionsFigure
        '
        Me.txtCO2EmissionsFigure.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtCO2EmissionsFigure.Location = New System.Drawing.Point(313, 182)
        Me.txtCO2EmissionsFigure.MaxLength = 3
        Me.txtCO2EmissionsFigure.Name = "txtCO2EmissionsFigure"
        Me.txtCO2EmissionsFigure.Size = New System.Drawing.Size(206, 23)
        Me.txtCO2EmissionsFigure.TabIndex = 4
        Me.txtCO2EmissionsFigure.Tag = "!"
        '
        'lblValue1
        '
        Me.lblValue1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblValue1.Location = New System.Drawing.Point(72, 146)
        Me.lblValue1.Name = "lblValue1"
        Me.lblValue1.Size = New System.Drawing.Size(230, 20)
        Me.lblValue1.TabIndex = 88
        Me.lblValue1.Tag = "controltitle"
        Me.lblValue1.Text = "Date first registered:"
        Me.lblValue1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblValue2
        '
        Me.lblValue2.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblValue2.Location = New System.Drawing.Point(72, 185)
        Me.lblValue2.Name = "lblValue2"
        Me.lblValue2.Size = New System.Drawing.Size(230, 20)
        Me.lblValue2.TabIndex = 86
        Me.lblValue2.Tag = ""
        Me.lblValue2.Text = "Approved CO2 emissions figure:"
        Me.lblValue2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlHeader
        '
        Me.pnlHeader.AutoSize = True
        Me.pnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.pnlHeader.Controls.Add(Me.ComboBox1)
        Me.pnlHeader.Controls.Add(Me.lblHeaderTitle)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.MinimumSize = New System.Drawing.Size(60, 70)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1039, 131)
        Me.pnlHeader.TabIndex = 108
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ComboBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(416, 105)
        Me.ComboBox1.MinimumSize = New System.Drawing.Size(50, 0)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(206, 23)
        Me.ComboBox1.TabIndex = 26
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(11, 16)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(271, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Benefit in kind for cars"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.CausesValidation = False
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnClose.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnClose.Location = New System.Drawing.Point(869, 18)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 19
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnDeleteCar)
        Me.pnlFooter.Controls.Add(Me.btnAddCar)
        Me.pnlFooter.Controls.Add(Me.btnSave)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 633)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(1039, 80)
        Me.pnlFooter.TabIndex = 109
        '
        'btnDeleteCar
        '
        Me.btnDeleteCar.BackColor = System.Drawing.Color.White
        Me.btnDeleteCar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDeleteCar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnDeleteCar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteCar.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnDeleteCar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnDeleteCar.Location = New System.Drawing.Point(165, 18)
        Me.btnDeleteCar.Name = "btnDeleteCar"
        Me.btnDeleteCar.Size = New System.Drawing.Size(142, 42)
        Me.btnDeleteCar.TabIndex = 174
        Me.btnDeleteCar.Tag = "SubAction"
        Me.btnDeleteCar.Text = "Delete Car"
        Me.btnDeleteCar.UseVisualStyleBackColor = False
        '
        'btnAddCar
        '
        Me.btnAddCar.BackColor = System.Drawing.Color.White
        Me.btnAddCar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddCar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnAddCar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddCar.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnAddCar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnAddCar.Location = New System.Drawing.Point(17, 18)
        Me.btnAddCar.Name = "btnAddCar"
        Me.btnAddCar.Size = New System.Drawing.Size(142, 42)
        Me.btnAddCar.TabIndex = 173
        Me.btnAddCar.Tag = "SubAction"
        Me.btnAddCar.Text = "Add Car"
        Me.btnAddCar.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(705, 18)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(158, 42)
        Me.btnSave.TabIndex = 18
        Me.btnSave.Tag = "MainAction"
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(1071, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'frmBenefitInKindCar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1039, 713)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlFooter)
        Me.Name = "frmBenefitInKindCar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Benefit in kind for cars"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlSelect.ResumeLayout(False)
        Me.pnlNotification.ResumeLayout(False)
        Me.pnlNotification.PerformLayout()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents txtMakeandModel As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblFirstElement As System.Windows.Forms.Label
    Friend WithEvents pnlNotification As System.Windows.Forms.Panel
    Friend WithEvents lnkNotificationClose As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkNotificationDetails As System.Windows.Forms.LinkLabel
    Private WithEvents lblNotificationDescription As System.Windows.Forms.Label
    Friend WithEvents txtCO2EmissionsFigure As System.Windows.Forms.TextBox
    Friend WithEvents lblValue1 As System.Windows.Forms.Label
    Friend WithEvents lblValue2 As System.Windows.Forms.Label
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents btnSave As System.Windows.Forms.Button
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Friend WithEvents txtRegistrationNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEngineSize As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents cboFuelType As System.Windows.Forms.ComboBox
    Friend WithEvents chkNoApprovedCO2EmissionsFigure As System.Windows.Forms.CheckBox
    Friend WithEvents txtListPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCapitalContributions As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtAccessories As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPaymentForPrivateUse As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCashEquivalentOfFuel As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtCashEquivalentOfCar As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkFreeFuelReinstated As System.Windows.Forms.CheckBox
    Public WithEvents mecDateFirstRegistered As System.Windows.Forms.MaskedTextBox
    Private WithEvents cboRegistrationNumber As System.Windows.Forms.ComboBox
    Private WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Public WithEvents mecDateFreeFuelWithdrawn As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecAvailableTo As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecAvailableFrom As System.Windows.Forms.MaskedTextBox
    Private WithEvents btnAddCar As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents mecDateFreeFuelProvided As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Private WithEvents btnDeleteCar As System.Windows.Forms.Button
    Friend WithEvents pnlSelect As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
End Class
