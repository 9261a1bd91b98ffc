<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompanyInvoiceWizard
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
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlStep1 = New System.Windows.Forms.Panel()
        Me.lblStep1SelectBillingModel = New System.Windows.Forms.Label()
        Me.pnlStep1BillingPriceListRB = New System.Windows.Forms.Panel()
        Me.rbStep1BillingPriceList = New System.Windows.Forms.RadioButton()
        Me.lblStep1BillingPriceList = New System.Windows.Forms.Label()
        Me.pnlStep1BillingFixedRB = New System.Windows.Forms.Panel()
        Me.rbStep1BillingFixed = New System.Windows.Forms.RadioButton()
        Me.lblStep1BillingFixed = New System.Windows.Forms.Label()
        Me.pnlStep2 = New System.Windows.Forms.Panel()
        Me.pnlStep2FixedFee = New System.Windows.Forms.Panel()
        Me.lblStep2FixedFeeValue = New System.Windows.Forms.Label()
        Me.txtStep2FixedFeeValue = New System.Windows.Forms.TextBox()
        Me.pnlStep2SeperatePriceList = New System.Windows.Forms.Panel()
        Me.pnlStep2SinglePriceList = New System.Windows.Forms.Panel()
        Me.btnStep2AddEditPriceList1 = New System.Windows.Forms.Button()
        Me.cboStep2SinglePriceList = New System.Windows.Forms.ComboBox()
        Me.lblStep2SinglePriceList = New System.Windows.Forms.Label()
        Me.rbStep2MultiPriceListNo = New System.Windows.Forms.RadioButton()
        Me.rbStep2MultiPriceListYes = New System.Windows.Forms.RadioButton()
        Me.lblStep2ConfigureSeperatePriceList = New System.Windows.Forms.Label()
        Me.cboStep2InvoiceFrequency = New System.Windows.Forms.ComboBox()
        Me.lblStep2FixedFeeInvoiceFrequency = New System.Windows.Forms.Label()
        Me.pnlStep3 = New System.Windows.Forms.Panel()
        Me.pnlStep3SinglePriceList = New System.Windows.Forms.Panel()
        Me.btnStep3PriceListAdd = New System.Windows.Forms.Button()
        Me.lblStep3SinglePriceList = New System.Windows.Forms.Label()
        Me.cboStep3SinglePriceList = New System.Windows.Forms.ComboBox()
        Me.pnlStep3MultiPriceList = New System.Windows.Forms.Panel()
        Me.btnStep3MultiWeeklyAdd = New System.Windows.Forms.Button()
        Me.btnStep3MultiMonthlyAdd = New System.Windows.Forms.Button()
        Me.lblStep3MultiPriceListMonthly = New System.Windows.Forms.Label()
        Me.cboStep3MultiPriceListMonthly = New System.Windows.Forms.ComboBox()
        Me.cboStep3MultiPriceListWeekly = New System.Windows.Forms.ComboBox()
        Me.lblWeeklyPriceList = New System.Windows.Forms.Label()
        Me.pnlStep4 = New System.Windows.Forms.Panel()
        Me.pnlNoDatagridRows = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dgvInvoices = New System.Windows.Forms.DataGridView()
        Me.btnStep4RemoveItem = New System.Windows.Forms.Button()
        Me.btnStep4EditItem = New System.Windows.Forms.Button()
        Me.btnStep4AddItem = New System.Windows.Forms.Button()
        Me.lblStep4Intro = New System.Windows.Forms.Label()
        Me.lblStep4Title = New System.Windows.Forms.Label()
        Me.pnlStep5 = New System.Windows.Forms.Panel()
        Me.txtStep5DiscountAmount = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboStep5InvoiceDateGenerationOption = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtStep5AccountingReference = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblStep5InvoiceMethod = New System.Windows.Forms.Label()
        Me.cboStep5InvoiceMethod = New System.Windows.Forms.ComboBox()
        Me.lblStep5PaymentDueDays = New System.Windows.Forms.Label()
        Me.cboStep5PaymentDueDays = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlStep1.SuspendLayout()
        Me.pnlStep1BillingPriceListRB.SuspendLayout()
        Me.pnlStep1BillingFixedRB.SuspendLayout()
        Me.pnlStep2.SuspendLayout()
        Me.pnlStep2FixedFee.SuspendLayout()
        Me.pnlStep2SeperatePriceList.SuspendLayout()
        Me.pnlStep2SinglePriceList.SuspendLayout()
        Me.pnlStep3.SuspendLayout()
        Me.pnlStep3SinglePriceList.SuspendLayout()
        Me.pnlStep3MultiPriceList.SuspendLayout()
        Me.pnlStep4.SuspendLayout()
        Me.pnlNoDatagridRows.SuspendLayout()
        CType(Me.dgvInvoices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlStep5.SuspendLayout()
        Me.SuspendLayout()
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
        Me.pnlHeader.Size = New System.Drawing.Size(589, 70)
        Me.pnlHeader.TabIndex = 71
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(12, 18)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(354, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Configure Company Invoicing"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btnBack)
        Me.pnlFooter.Controls.Add(Me.btnNext)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 372)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(589, 80)
        Me.pnlFooter.TabIndex = 82
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.White
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBack.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnBack.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnBack.Location = New System.Drawing.Point(18, 19)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(158, 42)
        Me.btnBack.TabIndex = 51
        Me.btnBack.Tag = "SubAction"
        Me.btnBack.Text = "Back"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnNext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNext.FlatAppearance.BorderSize = 0
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.Location = New System.Drawing.Point(419, 19)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(158, 42)
        Me.btnNext.TabIndex = 40
        Me.btnNext.Tag = "MainAction"
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(621, 1)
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
        Me.btnClose.Location = New System.Drawing.Point(255, 19)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 50
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pnlStep1
        '
        Me.pnlStep1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStep1.Controls.Add(Me.lblStep1SelectBillingModel)
        Me.pnlStep1.Controls.Add(Me.pnlStep1BillingPriceListRB)
        Me.pnlStep1.Controls.Add(Me.pnlStep1BillingFixedRB)
        Me.pnlStep1.Location = New System.Drawing.Point(0, 70)
        Me.pnlStep1.Name = "pnlStep1"
        Me.pnlStep1.Size = New System.Drawing.Size(590, 296)
        Me.pnlStep1.TabIndex = 104
        '
        'lblStep1SelectBillingModel
        '
        Me.lblStep1SelectBillingModel.AutoSize = True
        Me.lblStep1SelectBillingModel.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep1SelectBillingModel.Location = New System.Drawing.Point(18, 17)
        Me.lblStep1SelectBillingModel.Name = "lblStep1SelectBillingModel"
        Me.lblStep1SelectBillingModel.Size = New System.Drawing.Size(185, 28)
        Me.lblStep1SelectBillingModel.TabIndex = 89
        Me.lblStep1SelectBillingModel.Tag = "h3"
        Me.lblStep1SelectBillingModel.Text = "Select Billing Model"
        '
        'pnlStep1BillingPriceListRB
        '
        Me.pnlStep1BillingPriceListRB.Controls.Add(Me.rbStep1BillingPriceList)
        Me.pnlStep1BillingPriceListRB.Controls.Add(Me.lblStep1BillingPriceList)
        Me.pnlStep1BillingPriceListRB.Location = New System.Drawing.Point(50, 176)
        Me.pnlStep1BillingPriceListRB.Name = "pnlStep1BillingPriceListRB"
        Me.pnlStep1BillingPriceListRB.Size = New System.Drawing.Size(499, 89)
        Me.pnlStep1BillingPriceListRB.TabIndex = 26
        '
        'rbStep1BillingPriceList
        '
        Me.rbStep1BillingPriceList.AutoSize = True
        Me.rbStep1BillingPriceList.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.rbStep1BillingPriceList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.rbStep1BillingPriceList.Location = New System.Drawing.Point(7, 6)
        Me.rbStep1BillingPriceList.Name = "rbStep1BillingPriceList"
        Me.rbStep1BillingPriceList.Size = New System.Drawing.Size(219, 24)
        Me.rbStep1BillingPriceList.TabIndex = 20
        Me.rbStep1BillingPriceList.TabStop = True
        Me.rbStep1BillingPriceList.Text = "Price List (Per Payslip Charge)"
        Me.rbStep1BillingPriceList.UseVisualStyleBackColor = True
        '
        'lblStep1BillingPriceList
        '
        Me.lblStep1BillingPriceList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStep1BillingPriceList.BackColor = System.Drawing.Color.Transparent
        Me.lblStep1BillingPriceList.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblStep1BillingPriceList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblStep1BillingPriceList.Location = New System.Drawing.Point(29, 34)
        Me.lblStep1BillingPriceList.Name = "lblStep1BillingPriceList"
        Me.lblStep1BillingPriceList.Size = New System.Drawing.Size(464, 44)
        Me.lblStep1BillingPriceList.TabIndex = 19
        Me.lblStep1BillingPriceList.Text = "Select Price List if you invoice your customer based on the number of payslips pr" & _
            "oduced in the invoice period using a price list."
        '
        'pnlStep1BillingFixedRB
        '
        Me.pnlStep1BillingFixedRB.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.pnlStep1BillingFixedRB.Controls.Add(Me.rbStep1BillingFixed)
        Me.pnlStep1BillingFixedRB.Controls.Add(Me.lblStep1BillingFixed)
        Me.pnlStep1BillingFixedRB.Location = New System.Drawing.Point(50, 60)
        Me.pnlStep1BillingFixedRB.Name = "pnlStep1BillingFixedRB"
        Me.pnlStep1BillingFixedRB.Size = New System.Drawing.Size(499, 105)
        Me.pnlStep1BillingFixedRB.TabIndex = 25
        '
        'rbStep1BillingFixed
        '
        Me.rbStep1BillingFixed.AutoSize = True
        Me.rbStep1BillingFixed.Checked = True
        Me.rbStep1BillingFixed.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.rbStep1BillingFixed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.rbStep1BillingFixed.Location = New System.Drawing.Point(7, 6)
        Me.rbStep1BillingFixed.Name = "rbStep1BillingFixed"
        Me.rbStep1BillingFixed.Size = New System.Drawing.Size(113, 24)
        Me.rbStep1BillingFixed.TabIndex = 20
        Me.rbStep1BillingFixed.TabStop = True
        Me.rbStep1BillingFixed.Text = "Fixed Charge"
        Me.rbStep1BillingFixed.UseVisualStyleBackColor = True
        '
        'lblStep1BillingFixed
        '
        Me.lblStep1BillingFixed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStep1BillingFixed.BackColor = System.Drawing.Color.Transparent
        Me.lblStep1BillingFixed.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblStep1BillingFixed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblStep1BillingFixed.Location = New System.Drawing.Point(25, 35)
        Me.lblStep1BillingFixed.Name = "lblStep1BillingFixed"
        Me.lblStep1BillingFixed.Size = New System.Drawing.Size(460, 66)
        Me.lblStep1BillingFixed.TabIndex = 19
        Me.lblStep1BillingFixed.Text = "Select Fixed Charge if you invoice your customer a fixed fee each invoice period," & _
            " regardless of the number of payslips produced. You can add additional fixed fees" & _
            " at the end of the wizard."
        '
        'pnlStep2
        '
        Me.pnlStep2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStep2.Controls.Add(Me.pnlStep2FixedFee)
        Me.pnlStep2.Controls.Add(Me.pnlStep2SeperatePriceList)
        Me.pnlStep2.Controls.Add(Me.cboStep2InvoiceFrequency)
        Me.pnlStep2.Controls.Add(Me.lblStep2FixedFeeInvoiceFrequency)
        Me.pnlStep2.Location = New System.Drawing.Point(0, 73)
        Me.pnlStep2.Name = "pnlStep2"
        Me.pnlStep2.Size = New System.Drawing.Size(590, 296)
        Me.pnlStep2.TabIndex = 105
        '
        'pnlStep2FixedFee
        '
        Me.pnlStep2FixedFee.Controls.Add(Me.lblStep2FixedFeeValue)
        Me.pnlStep2FixedFee.Controls.Add(Me.txtStep2FixedFeeValue)
        Me.pnlStep2FixedFee.Location = New System.Drawing.Point(12, 111)
        Me.pnlStep2FixedFee.Name = "pnlStep2FixedFee"
        Me.pnlStep2FixedFee.Size = New System.Drawing.Size(554, 128)
        Me.pnlStep2FixedFee.TabIndex = 94
        '
        'lblStep2FixedFeeValue
        '
        Me.lblStep2FixedFeeValue.AutoSize = True
        Me.lblStep2FixedFeeValue.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep2FixedFeeValue.Location = New System.Drawing.Point(11, 27)
        Me.lblStep2FixedFeeValue.Name = "lblStep2FixedFeeValue"
        Me.lblStep2FixedFeeValue.Size = New System.Drawing.Size(366, 23)
        Me.lblStep2FixedFeeValue.TabIndex = 92
        Me.lblStep2FixedFeeValue.Tag = "h4"
        Me.lblStep2FixedFeeValue.Text = "What is your {frequency} fee for this customer?"
        '
        'txtStep2FixedFeeValue
        '
        Me.txtStep2FixedFeeValue.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtStep2FixedFeeValue.Location = New System.Drawing.Point(15, 62)
        Me.txtStep2FixedFeeValue.Name = "txtStep2FixedFeeValue"
        Me.txtStep2FixedFeeValue.Size = New System.Drawing.Size(167, 27)
        Me.txtStep2FixedFeeValue.TabIndex = 93
        Me.txtStep2FixedFeeValue.Text = "0.00"
        '
        'pnlStep2SeperatePriceList
        '
        Me.pnlStep2SeperatePriceList.Controls.Add(Me.pnlStep2SinglePriceList)
        Me.pnlStep2SeperatePriceList.Controls.Add(Me.rbStep2MultiPriceListNo)
        Me.pnlStep2SeperatePriceList.Controls.Add(Me.rbStep2MultiPriceListYes)
        Me.pnlStep2SeperatePriceList.Controls.Add(Me.lblStep2ConfigureSeperatePriceList)
        Me.pnlStep2SeperatePriceList.Location = New System.Drawing.Point(12, 111)
        Me.pnlStep2SeperatePriceList.Name = "pnlStep2SeperatePriceList"
        Me.pnlStep2SeperatePriceList.Size = New System.Drawing.Size(554, 118)
        Me.pnlStep2SeperatePriceList.TabIndex = 95
        '
        'pnlStep2SinglePriceList
        '
        Me.pnlStep2SinglePriceList.Controls.Add(Me.btnStep2AddEditPriceList1)
        Me.pnlStep2SinglePriceList.Controls.Add(Me.cboStep2SinglePriceList)
        Me.pnlStep2SinglePriceList.Controls.Add(Me.lblStep2SinglePriceList)
        Me.pnlStep2SinglePriceList.Location = New System.Drawing.Point(0, 0)
        Me.pnlStep2SinglePriceList.Name = "pnlStep2SinglePriceList"
        Me.pnlStep2SinglePriceList.Size = New System.Drawing.Size(554, 118)
        Me.pnlStep2SinglePriceList.TabIndex = 96
        '
        'btnStep2AddEditPriceList1
        '
        Me.btnStep2AddEditPriceList1.BackColor = System.Drawing.Color.White
        Me.btnStep2AddEditPriceList1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStep2AddEditPriceList1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnStep2AddEditPriceList1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStep2AddEditPriceList1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStep2AddEditPriceList1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnStep2AddEditPriceList1.Location = New System.Drawing.Point(15, 80)
        Me.btnStep2AddEditPriceList1.Name = "btnStep2AddEditPriceList1"
        Me.btnStep2AddEditPriceList1.Size = New System.Drawing.Size(99, 25)
        Me.btnStep2AddEditPriceList1.TabIndex = 98
        Me.btnStep2AddEditPriceList1.Tag = "SubAction"
        Me.btnStep2AddEditPriceList1.Text = "Add / Edit"
        Me.btnStep2AddEditPriceList1.UseVisualStyleBackColor = False
        '
        'cboStep2SinglePriceList
        '
        Me.cboStep2SinglePriceList.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboStep2SinglePriceList.FormattingEnabled = True
        Me.cboStep2SinglePriceList.Location = New System.Drawing.Point(15, 46)
        Me.cboStep2SinglePriceList.Name = "cboStep2SinglePriceList"
        Me.cboStep2SinglePriceList.Size = New System.Drawing.Size(167, 28)
        Me.cboStep2SinglePriceList.TabIndex = 97
        '
        'lblStep2SinglePriceList
        '
        Me.lblStep2SinglePriceList.AutoSize = True
        Me.lblStep2SinglePriceList.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep2SinglePriceList.Location = New System.Drawing.Point(11, 15)
        Me.lblStep2SinglePriceList.Name = "lblStep2SinglePriceList"
        Me.lblStep2SinglePriceList.Size = New System.Drawing.Size(127, 23)
        Me.lblStep2SinglePriceList.TabIndex = 92
        Me.lblStep2SinglePriceList.Tag = "h4"
        Me.lblStep2SinglePriceList.Text = "Select Price List"
        '
        'rbStep2MultiPriceListNo
        '
        Me.rbStep2MultiPriceListNo.AutoSize = True
        Me.rbStep2MultiPriceListNo.Checked = True
        Me.rbStep2MultiPriceListNo.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.rbStep2MultiPriceListNo.Location = New System.Drawing.Point(74, 76)
        Me.rbStep2MultiPriceListNo.Name = "rbStep2MultiPriceListNo"
        Me.rbStep2MultiPriceListNo.Size = New System.Drawing.Size(47, 24)
        Me.rbStep2MultiPriceListNo.TabIndex = 94
        Me.rbStep2MultiPriceListNo.TabStop = True
        Me.rbStep2MultiPriceListNo.Text = "No"
        Me.rbStep2MultiPriceListNo.UseVisualStyleBackColor = True
        '
        'rbStep2MultiPriceListYes
        '
        Me.rbStep2MultiPriceListYes.AutoSize = True
        Me.rbStep2MultiPriceListYes.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.rbStep2MultiPriceListYes.Location = New System.Drawing.Point(11, 76)
        Me.rbStep2MultiPriceListYes.Name = "rbStep2MultiPriceListYes"
        Me.rbStep2MultiPriceListYes.Size = New System.Drawing.Size(48, 24)
        Me.rbStep2MultiPriceListYes.TabIndex = 93
        Me.rbStep2MultiPriceListYes.Text = "Yes"
        Me.rbStep2MultiPriceListYes.UseVisualStyleBackColor = True
        '
        'lblStep2ConfigureSeperatePriceList
        '
        Me.lblStep2ConfigureSeperatePriceList.AutoSize = True
        Me.lblStep2ConfigureSeperatePriceList.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep2ConfigureSeperatePriceList.Location = New System.Drawing.Point(7, 17)
        Me.lblStep2ConfigureSeperatePriceList.Name = "lblStep2ConfigureSeperatePriceList"
        Me.lblStep2ConfigureSeperatePriceList.Size = New System.Drawing.Size(403, 46)
        Me.lblStep2ConfigureSeperatePriceList.TabIndex = 92
        Me.lblStep2ConfigureSeperatePriceList.Tag = "h4"
        Me.lblStep2ConfigureSeperatePriceList.Text = "Would you like to configure a seperate price list for " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "weekly and monthly employees?"
        '
        'cboStep2InvoiceFrequency
        '
        Me.cboStep2InvoiceFrequency.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboStep2InvoiceFrequency.FormattingEnabled = True
        Me.cboStep2InvoiceFrequency.Location = New System.Drawing.Point(23, 55)
        Me.cboStep2InvoiceFrequency.Name = "cboStep2InvoiceFrequency"
        Me.cboStep2InvoiceFrequency.Size = New System.Drawing.Size(167, 28)
        Me.cboStep2InvoiceFrequency.TabIndex = 91
        '
        'lblStep2FixedFeeInvoiceFrequency
        '
        Me.lblStep2FixedFeeInvoiceFrequency.AutoSize = True
        Me.lblStep2FixedFeeInvoiceFrequency.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep2FixedFeeInvoiceFrequency.Location = New System.Drawing.Point(19, 26)
        Me.lblStep2FixedFeeInvoiceFrequency.Name = "lblStep2FixedFeeInvoiceFrequency"
        Me.lblStep2FixedFeeInvoiceFrequency.Size = New System.Drawing.Size(321, 23)
        Me.lblStep2FixedFeeInvoiceFrequency.TabIndex = 90
        Me.lblStep2FixedFeeInvoiceFrequency.Tag = "h4"
        Me.lblStep2FixedFeeInvoiceFrequency.Text = "How often do you invoice this customer?"
        '
        'pnlStep3
        '
        Me.pnlStep3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStep3.Controls.Add(Me.pnlStep3SinglePriceList)
        Me.pnlStep3.Controls.Add(Me.pnlStep3MultiPriceList)
        Me.pnlStep3.Location = New System.Drawing.Point(0, 72)
        Me.pnlStep3.Name = "pnlStep3"
        Me.pnlStep3.Size = New System.Drawing.Size(590, 296)
        Me.pnlStep3.TabIndex = 106
        '
        'pnlStep3SinglePriceList
        '
        Me.pnlStep3SinglePriceList.Controls.Add(Me.btnStep3PriceListAdd)
        Me.pnlStep3SinglePriceList.Controls.Add(Me.lblStep3SinglePriceList)
        Me.pnlStep3SinglePriceList.Controls.Add(Me.cboStep3SinglePriceList)
        Me.pnlStep3SinglePriceList.Location = New System.Drawing.Point(18, 7)
        Me.pnlStep3SinglePriceList.Name = "pnlStep3SinglePriceList"
        Me.pnlStep3SinglePriceList.Size = New System.Drawing.Size(556, 280)
        Me.pnlStep3SinglePriceList.TabIndex = 103
        '
        'btnStep3PriceListAdd
        '
        Me.btnStep3PriceListAdd.BackColor = System.Drawing.Color.White
        Me.btnStep3PriceListAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStep3PriceListAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnStep3PriceListAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStep3PriceListAdd.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStep3PriceListAdd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnStep3PriceListAdd.Location = New System.Drawing.Point(16, 88)
        Me.btnStep3PriceListAdd.Name = "btnStep3PriceListAdd"
        Me.btnStep3PriceListAdd.Size = New System.Drawing.Size(83, 25)
        Me.btnStep3PriceListAdd.TabIndex = 102
        Me.btnStep3PriceListAdd.Tag = "SubAction"
        Me.btnStep3PriceListAdd.Text = "Add/Edit"
        Me.btnStep3PriceListAdd.UseVisualStyleBackColor = False
        '
        'lblStep3SinglePriceList
        '
        Me.lblStep3SinglePriceList.AutoSize = True
        Me.lblStep3SinglePriceList.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep3SinglePriceList.Location = New System.Drawing.Point(11, 20)
        Me.lblStep3SinglePriceList.Name = "lblStep3SinglePriceList"
        Me.lblStep3SinglePriceList.Size = New System.Drawing.Size(127, 23)
        Me.lblStep3SinglePriceList.TabIndex = 92
        Me.lblStep3SinglePriceList.Tag = "h4"
        Me.lblStep3SinglePriceList.Text = "Select Price List"
        '
        'cboStep3SinglePriceList
        '
        Me.cboStep3SinglePriceList.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboStep3SinglePriceList.FormattingEnabled = True
        Me.cboStep3SinglePriceList.Location = New System.Drawing.Point(15, 51)
        Me.cboStep3SinglePriceList.Name = "cboStep3SinglePriceList"
        Me.cboStep3SinglePriceList.Size = New System.Drawing.Size(262, 28)
        Me.cboStep3SinglePriceList.TabIndex = 97
        '
        'pnlStep3MultiPriceList
        '
        Me.pnlStep3MultiPriceList.Controls.Add(Me.btnStep3MultiWeeklyAdd)
        Me.pnlStep3MultiPriceList.Controls.Add(Me.btnStep3MultiMonthlyAdd)
        Me.pnlStep3MultiPriceList.Controls.Add(Me.lblStep3MultiPriceListMonthly)
        Me.pnlStep3MultiPriceList.Controls.Add(Me.cboStep3MultiPriceListMonthly)
        Me.pnlStep3MultiPriceList.Controls.Add(Me.cboStep3MultiPriceListWeekly)
        Me.pnlStep3MultiPriceList.Controls.Add(Me.lblWeeklyPriceList)
        Me.pnlStep3MultiPriceList.Location = New System.Drawing.Point(18, 7)
        Me.pnlStep3MultiPriceList.Name = "pnlStep3MultiPriceList"
        Me.pnlStep3MultiPriceList.Size = New System.Drawing.Size(556, 280)
        Me.pnlStep3MultiPriceList.TabIndex = 102
        '
        'btnStep3MultiWeeklyAdd
        '
        Me.btnStep3MultiWeeklyAdd.BackColor = System.Drawing.Color.White
        Me.btnStep3MultiWeeklyAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStep3MultiWeeklyAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnStep3MultiWeeklyAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStep3MultiWeeklyAdd.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStep3MultiWeeklyAdd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnStep3MultiWeeklyAdd.Location = New System.Drawing.Point(16, 221)
        Me.btnStep3MultiWeeklyAdd.Name = "btnStep3MultiWeeklyAdd"
        Me.btnStep3MultiWeeklyAdd.Size = New System.Drawing.Size(83, 25)
        Me.btnStep3MultiWeeklyAdd.TabIndex = 108
        Me.btnStep3MultiWeeklyAdd.Tag = "SubAction"
        Me.btnStep3MultiWeeklyAdd.Text = "Add / Edit"
        Me.btnStep3MultiWeeklyAdd.UseVisualStyleBackColor = False
        '
        'btnStep3MultiMonthlyAdd
        '
        Me.btnStep3MultiMonthlyAdd.BackColor = System.Drawing.Color.White
        Me.btnStep3MultiMonthlyAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStep3MultiMonthlyAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnStep3MultiMonthlyAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStep3MultiMonthlyAdd.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStep3MultiMonthlyAdd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnStep3MultiMonthlyAdd.Location = New System.Drawing.Point(16, 88)
        Me.btnStep3MultiMonthlyAdd.Name = "btnStep3MultiMonthlyAdd"
        Me.btnStep3MultiMonthlyAdd.Size = New System.Drawing.Size(83, 25)
        Me.btnStep3MultiMonthlyAdd.TabIndex = 105
        Me.btnStep3MultiMonthlyAdd.Tag = "SubAction"
        Me.btnStep3MultiMonthlyAdd.Text = "Add / Edit"
        Me.btnStep3MultiMonthlyAdd.UseVisualStyleBackColor = False
        '
        'lblStep3MultiPriceListMonthly
        '
        Me.lblStep3MultiPriceListMonthly.AutoSize = True
        Me.lblStep3MultiPriceListMonthly.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep3MultiPriceListMonthly.Location = New System.Drawing.Point(11, 20)
        Me.lblStep3MultiPriceListMonthly.Name = "lblStep3MultiPriceListMonthly"
        Me.lblStep3MultiPriceListMonthly.Size = New System.Drawing.Size(307, 23)
        Me.lblStep3MultiPriceListMonthly.TabIndex = 92
        Me.lblStep3MultiPriceListMonthly.Tag = "h4"
        Me.lblStep3MultiPriceListMonthly.Text = "Select Price List for Monthly Employees"
        '
        'cboStep3MultiPriceListMonthly
        '
        Me.cboStep3MultiPriceListMonthly.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboStep3MultiPriceListMonthly.FormattingEnabled = True
        Me.cboStep3MultiPriceListMonthly.Location = New System.Drawing.Point(15, 51)
        Me.cboStep3MultiPriceListMonthly.Name = "cboStep3MultiPriceListMonthly"
        Me.cboStep3MultiPriceListMonthly.Size = New System.Drawing.Size(213, 28)
        Me.cboStep3MultiPriceListMonthly.TabIndex = 97
        '
        'cboStep3MultiPriceListWeekly
        '
        Me.cboStep3MultiPriceListWeekly.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboStep3MultiPriceListWeekly.FormattingEnabled = True
        Me.cboStep3MultiPriceListWeekly.Location = New System.Drawing.Point(15, 186)
        Me.cboStep3MultiPriceListWeekly.Name = "cboStep3MultiPriceListWeekly"
        Me.cboStep3MultiPriceListWeekly.Size = New System.Drawing.Size(213, 28)
        Me.cboStep3MultiPriceListWeekly.TabIndex = 100
        '
        'lblWeeklyPriceList
        '
        Me.lblWeeklyPriceList.AutoSize = True
        Me.lblWeeklyPriceList.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeeklyPriceList.Location = New System.Drawing.Point(11, 155)
        Me.lblWeeklyPriceList.Name = "lblWeeklyPriceList"
        Me.lblWeeklyPriceList.Size = New System.Drawing.Size(297, 23)
        Me.lblWeeklyPriceList.TabIndex = 99
        Me.lblWeeklyPriceList.Tag = "h4"
        Me.lblWeeklyPriceList.Text = "Select Price List for Weekly Employees"
        '
        'pnlStep4
        '
        Me.pnlStep4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStep4.Controls.Add(Me.pnlNoDatagridRows)
        Me.pnlStep4.Controls.Add(Me.dgvInvoices)
        Me.pnlStep4.Controls.Add(Me.btnStep4RemoveItem)
        Me.pnlStep4.Controls.Add(Me.btnStep4EditItem)
        Me.pnlStep4.Controls.Add(Me.btnStep4AddItem)
        Me.pnlStep4.Controls.Add(Me.lblStep4Intro)
        Me.pnlStep4.Controls.Add(Me.lblStep4Title)
        Me.pnlStep4.Location = New System.Drawing.Point(0, 73)
        Me.pnlStep4.Name = "pnlStep4"
        Me.pnlStep4.Size = New System.Drawing.Size(590, 296)
        Me.pnlStep4.TabIndex = 107
        '
        'pnlNoDatagridRows
        '
        Me.pnlNoDatagridRows.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNoDatagridRows.Controls.Add(Me.Label4)
        Me.pnlNoDatagridRows.Controls.Add(Me.Label6)
        Me.pnlNoDatagridRows.ForeColor = System.Drawing.Color.Gray
        Me.pnlNoDatagridRows.Location = New System.Drawing.Point(20, 79)
        Me.pnlNoDatagridRows.Name = "pnlNoDatagridRows"
        Me.pnlNoDatagridRows.Size = New System.Drawing.Size(554, 167)
        Me.pnlNoDatagridRows.TabIndex = 134
        Me.pnlNoDatagridRows.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(14, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(497, 20)
        Me.Label4.TabIndex = 86
        Me.Label4.Tag = "H5"
        Me.Label4.Text = "To set regular invoice items against this company click 'Add Regular Item'."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(14, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(284, 21)
        Me.Label6.TabIndex = 85
        Me.Label6.Tag = "H4"
        Me.Label6.Text = "No regular invoice items have been set!"
        '
        'dgvInvoices
        '
        Me.dgvInvoices.AllowUserToAddRows = False
        Me.dgvInvoices.AllowUserToDeleteRows = False
        Me.dgvInvoices.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInvoices.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvInvoices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvInvoices.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvInvoices.Location = New System.Drawing.Point(20, 79)
        Me.dgvInvoices.MultiSelect = False
        Me.dgvInvoices.Name = "dgvInvoices"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInvoices.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvInvoices.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInvoices.Size = New System.Drawing.Size(543, 167)
        Me.dgvInvoices.TabIndex = 133
        '
        'btnStep4RemoveItem
        '
        Me.btnStep4RemoveItem.BackColor = System.Drawing.Color.White
        Me.btnStep4RemoveItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStep4RemoveItem.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnStep4RemoveItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStep4RemoveItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStep4RemoveItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnStep4RemoveItem.Location = New System.Drawing.Point(294, 258)
        Me.btnStep4RemoveItem.Name = "btnStep4RemoveItem"
        Me.btnStep4RemoveItem.Size = New System.Drawing.Size(132, 25)
        Me.btnStep4RemoveItem.TabIndex = 101
        Me.btnStep4RemoveItem.Tag = "SubAction"
        Me.btnStep4RemoveItem.Text = "Remove Regular Item"
        Me.btnStep4RemoveItem.UseVisualStyleBackColor = False
        '
        'btnStep4EditItem
        '
        Me.btnStep4EditItem.BackColor = System.Drawing.Color.White
        Me.btnStep4EditItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStep4EditItem.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnStep4EditItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStep4EditItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStep4EditItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnStep4EditItem.Location = New System.Drawing.Point(156, 258)
        Me.btnStep4EditItem.Name = "btnStep4EditItem"
        Me.btnStep4EditItem.Size = New System.Drawing.Size(132, 25)
        Me.btnStep4EditItem.TabIndex = 100
        Me.btnStep4EditItem.Tag = "SubAction"
        Me.btnStep4EditItem.Text = "Edit Regular Item"
        Me.btnStep4EditItem.UseVisualStyleBackColor = False
        '
        'btnStep4AddItem
        '
        Me.btnStep4AddItem.BackColor = System.Drawing.Color.White
        Me.btnStep4AddItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStep4AddItem.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnStep4AddItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStep4AddItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStep4AddItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnStep4AddItem.Location = New System.Drawing.Point(18, 258)
        Me.btnStep4AddItem.Name = "btnStep4AddItem"
        Me.btnStep4AddItem.Size = New System.Drawing.Size(132, 25)
        Me.btnStep4AddItem.TabIndex = 99
        Me.btnStep4AddItem.Tag = "SubAction"
        Me.btnStep4AddItem.Text = "Add Regular Item"
        Me.btnStep4AddItem.UseVisualStyleBackColor = False
        '
        'lblStep4Intro
        '
        Me.lblStep4Intro.AutoSize = True
        Me.lblStep4Intro.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep4Intro.Location = New System.Drawing.Point(21, 51)
        Me.lblStep4Intro.Name = "lblStep4Intro"
        Me.lblStep4Intro.Size = New System.Drawing.Size(471, 21)
        Me.lblStep4Intro.TabIndex = 91
        Me.lblStep4Intro.Tag = "h5"
        Me.lblStep4Intro.Text = "Set any items to be automatically added to the invoice each period."
        '
        'lblStep4Title
        '
        Me.lblStep4Title.AutoSize = True
        Me.lblStep4Title.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep4Title.Location = New System.Drawing.Point(18, 14)
        Me.lblStep4Title.Name = "lblStep4Title"
        Me.lblStep4Title.Size = New System.Drawing.Size(239, 28)
        Me.lblStep4Title.TabIndex = 89
        Me.lblStep4Title.Tag = "h3"
        Me.lblStep4Title.Text = "Add Regular Invoice Items"
        '
        'pnlStep5
        '
        Me.pnlStep5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStep5.Controls.Add(Me.txtStep5DiscountAmount)
        Me.pnlStep5.Controls.Add(Me.Label3)
        Me.pnlStep5.Controls.Add(Me.cboStep5InvoiceDateGenerationOption)
        Me.pnlStep5.Controls.Add(Me.Label1)
        Me.pnlStep5.Controls.Add(Me.txtStep5AccountingReference)
        Me.pnlStep5.Controls.Add(Me.Label5)
        Me.pnlStep5.Controls.Add(Me.lblStep5InvoiceMethod)
        Me.pnlStep5.Controls.Add(Me.cboStep5InvoiceMethod)
        Me.pnlStep5.Controls.Add(Me.lblStep5PaymentDueDays)
        Me.pnlStep5.Controls.Add(Me.cboStep5PaymentDueDays)
        Me.pnlStep5.Controls.Add(Me.Label2)
        Me.pnlStep5.Location = New System.Drawing.Point(3, 75)
        Me.pnlStep5.Name = "pnlStep5"
        Me.pnlStep5.Size = New System.Drawing.Size(590, 296)
        Me.pnlStep5.TabIndex = 108
        '
        'txtStep5DiscountAmount
        '
        Me.txtStep5DiscountAmount.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtStep5DiscountAmount.Location = New System.Drawing.Point(310, 89)
        Me.txtStep5DiscountAmount.Name = "txtStep5DiscountAmount"
        Me.txtStep5DiscountAmount.Size = New System.Drawing.Size(206, 27)
        Me.txtStep5DiscountAmount.TabIndex = 141
        Me.txtStep5DiscountAmount.Text = "0.00"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label3.Location = New System.Drawing.Point(306, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(172, 20)
        Me.Label3.TabIndex = 140
        Me.Label3.Tag = "controltitle"
        Me.Label3.Text = "Invoice Date Generation:"
        '
        'cboStep5InvoiceDateGenerationOption
        '
        Me.cboStep5InvoiceDateGenerationOption.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboStep5InvoiceDateGenerationOption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboStep5InvoiceDateGenerationOption.FormattingEnabled = True
        Me.cboStep5InvoiceDateGenerationOption.Location = New System.Drawing.Point(310, 157)
        Me.cboStep5InvoiceDateGenerationOption.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboStep5InvoiceDateGenerationOption.Name = "cboStep5InvoiceDateGenerationOption"
        Me.cboStep5InvoiceDateGenerationOption.Size = New System.Drawing.Size(210, 28)
        Me.cboStep5InvoiceDateGenerationOption.TabIndex = 139
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label1.Location = New System.Drawing.Point(306, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 20)
        Me.Label1.TabIndex = 138
        Me.Label1.Tag = "controltitle"
        Me.Label1.Text = "Discount Amount (%):"
        '
        'txtStep5AccountingReference
        '
        Me.txtStep5AccountingReference.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtStep5AccountingReference.Location = New System.Drawing.Point(23, 231)
        Me.txtStep5AccountingReference.Name = "txtStep5AccountingReference"
        Me.txtStep5AccountingReference.Size = New System.Drawing.Size(206, 27)
        Me.txtStep5AccountingReference.TabIndex = 136
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label5.Location = New System.Drawing.Point(19, 201)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(157, 20)
        Me.Label5.TabIndex = 135
        Me.Label5.Tag = "controltitle"
        Me.Label5.Text = "Accounting Reference:"
        '
        'lblStep5InvoiceMethod
        '
        Me.lblStep5InvoiceMethod.AutoSize = True
        Me.lblStep5InvoiceMethod.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblStep5InvoiceMethod.Location = New System.Drawing.Point(19, 127)
        Me.lblStep5InvoiceMethod.Name = "lblStep5InvoiceMethod"
        Me.lblStep5InvoiceMethod.Size = New System.Drawing.Size(115, 20)
        Me.lblStep5InvoiceMethod.TabIndex = 118
        Me.lblStep5InvoiceMethod.Tag = "controltitle"
        Me.lblStep5InvoiceMethod.Text = "Invoice Method:"
        '
        'cboStep5InvoiceMethod
        '
        Me.cboStep5InvoiceMethod.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboStep5InvoiceMethod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboStep5InvoiceMethod.FormattingEnabled = True
        Me.cboStep5InvoiceMethod.Location = New System.Drawing.Point(22, 157)
        Me.cboStep5InvoiceMethod.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboStep5InvoiceMethod.Name = "cboStep5InvoiceMethod"
        Me.cboStep5InvoiceMethod.Size = New System.Drawing.Size(206, 28)
        Me.cboStep5InvoiceMethod.TabIndex = 117
        '
        'lblStep5PaymentDueDays
        '
        Me.lblStep5PaymentDueDays.AutoSize = True
        Me.lblStep5PaymentDueDays.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.lblStep5PaymentDueDays.Location = New System.Drawing.Point(19, 60)
        Me.lblStep5PaymentDueDays.Name = "lblStep5PaymentDueDays"
        Me.lblStep5PaymentDueDays.Size = New System.Drawing.Size(135, 20)
        Me.lblStep5PaymentDueDays.TabIndex = 116
        Me.lblStep5PaymentDueDays.Tag = "controltitle"
        Me.lblStep5PaymentDueDays.Text = "Payment Due Days:"
        '
        'cboStep5PaymentDueDays
        '
        Me.cboStep5PaymentDueDays.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.cboStep5PaymentDueDays.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboStep5PaymentDueDays.FormattingEnabled = True
        Me.cboStep5PaymentDueDays.Location = New System.Drawing.Point(23, 89)
        Me.cboStep5PaymentDueDays.MinimumSize = New System.Drawing.Size(50, 0)
        Me.cboStep5PaymentDueDays.Name = "cboStep5PaymentDueDays"
        Me.cboStep5PaymentDueDays.Size = New System.Drawing.Size(210, 28)
        Me.cboStep5PaymentDueDays.TabIndex = 115
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(253, 28)
        Me.Label2.TabIndex = 89
        Me.Label2.Tag = "h3"
        Me.Label2.Text = "Additional Invoicing Details"
        '
        'frmCompanyInvoiceWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(589, 452)
        Me.Controls.Add(Me.pnlStep2)
        Me.Controls.Add(Me.pnlStep3)
        Me.Controls.Add(Me.pnlStep4)
        Me.Controls.Add(Me.pnlStep5)
        Me.Controls.Add(Me.pnlStep1)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.MinimumSize = New System.Drawing.Size(543, 358)
        Me.Name = "frmCompanyInvoiceWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configure Company Invoicing"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlStep1.ResumeLayout(False)
        Me.pnlStep1.PerformLayout()
        Me.pnlStep1BillingPriceListRB.ResumeLayout(False)
        Me.pnlStep1BillingPriceListRB.PerformLayout()
        Me.pnlStep1BillingFixedRB.ResumeLayout(False)
        Me.pnlStep1BillingFixedRB.PerformLayout()
        Me.pnlStep2.ResumeLayout(False)
        Me.pnlStep2.PerformLayout()
        Me.pnlStep2FixedFee.ResumeLayout(False)
        Me.pnlStep2FixedFee.PerformLayout()
        Me.pnlStep2SeperatePriceList.ResumeLayout(False)
        Me.pnlStep2SeperatePriceList.PerformLayout()
        Me.pnlStep2SinglePriceList.ResumeLayout(False)
        Me.pnlStep2SinglePriceList.PerformLayout()
        Me.pnlStep3.ResumeLayout(False)
        Me.pnlStep3SinglePriceList.ResumeLayout(False)
        Me.pnlStep3SinglePriceList.PerformLayout()
        Me.pnlStep3MultiPriceList.ResumeLayout(False)
        Me.pnlStep3MultiPriceList.PerformLayout()
        Me.pnlStep4.ResumeLayout(False)
        Me.pnlStep4.PerformLayout()
        Me.pnlNoDatagridRows.ResumeLayout(False)
        Me.pnlNoDatagridRows.PerformLayout()
        CType(Me.dgvInvoices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlStep5.ResumeLayout(False)
        Me.pnlStep5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Friend WithEvents pnlStep1 As System.Windows.Forms.Panel
    Private WithEvents btnNext As System.Windows.Forms.Button
    Private WithEvents pnlStep1BillingPriceListRB As System.Windows.Forms.Panel
    Private WithEvents rbStep1BillingPriceList As System.Windows.Forms.RadioButton
    Private WithEvents lblStep1BillingPriceList As System.Windows.Forms.Label
    Private WithEvents pnlStep1BillingFixedRB As System.Windows.Forms.Panel
    Private WithEvents rbStep1BillingFixed As System.Windows.Forms.RadioButton
    Private WithEvents lblStep1BillingFixed As System.Windows.Forms.Label
    Friend WithEvents lblStep1SelectBillingModel As System.Windows.Forms.Label
    Friend WithEvents pnlStep2 As System.Windows.Forms.Panel
    Private WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents cboStep2InvoiceFrequency As System.Windows.Forms.ComboBox
    Friend WithEvents lblStep2FixedFeeInvoiceFrequency As System.Windows.Forms.Label
    Friend WithEvents lblStep2FixedFeeValue As System.Windows.Forms.Label
    Friend WithEvents txtStep2FixedFeeValue As System.Windows.Forms.TextBox
    Friend WithEvents pnlStep2FixedFee As System.Windows.Forms.Panel
    Friend WithEvents pnlStep2SeperatePriceList As System.Windows.Forms.Panel
    Friend WithEvents lblStep2ConfigureSeperatePriceList As System.Windows.Forms.Label
    Friend WithEvents rbStep2MultiPriceListNo As System.Windows.Forms.RadioButton
    Friend WithEvents rbStep2MultiPriceListYes As System.Windows.Forms.RadioButton
    Friend WithEvents pnlStep2SinglePriceList As System.Windows.Forms.Panel
    Friend WithEvents lblStep2SinglePriceList As System.Windows.Forms.Label
    Friend WithEvents cboStep2SinglePriceList As System.Windows.Forms.ComboBox
    Private WithEvents btnStep2AddEditPriceList1 As System.Windows.Forms.Button
    Friend WithEvents pnlStep3 As System.Windows.Forms.Panel
    Friend WithEvents cboStep3MultiPriceListMonthly As System.Windows.Forms.ComboBox
    Friend WithEvents lblStep3MultiPriceListMonthly As System.Windows.Forms.Label
    Friend WithEvents cboStep3MultiPriceListWeekly As System.Windows.Forms.ComboBox
    Friend WithEvents lblWeeklyPriceList As System.Windows.Forms.Label
    Friend WithEvents pnlStep3MultiPriceList As System.Windows.Forms.Panel
    Friend WithEvents pnlStep3SinglePriceList As System.Windows.Forms.Panel
    Friend WithEvents lblStep3SinglePriceList As System.Windows.Forms.Label
    Friend WithEvents cboStep3SinglePriceList As System.Windows.Forms.ComboBox
    Friend WithEvents pnlStep4 As System.Windows.Forms.Panel
    Friend WithEvents lblStep4Title As System.Windows.Forms.Label
    Friend WithEvents lblStep4Intro As System.Windows.Forms.Label
    Friend WithEvents pnlStep5 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblStep5PaymentDueDays As System.Windows.Forms.Label
    Private WithEvents cboStep5PaymentDueDays As System.Windows.Forms.ComboBox
    Friend WithEvents lblStep5InvoiceMethod As System.Windows.Forms.Label
    Private WithEvents cboStep5InvoiceMethod As System.Windows.Forms.ComboBox
    Friend WithEvents txtStep5AccountingReference As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents btnStep4EditItem As System.Windows.Forms.Button
    Private WithEvents btnStep4AddItem As System.Windows.Forms.Button
    Private WithEvents btnStep4RemoveItem As System.Windows.Forms.Button
    Private WithEvents btnStep3PriceListAdd As System.Windows.Forms.Button
    Private WithEvents btnStep3MultiWeeklyAdd As System.Windows.Forms.Button
    Private WithEvents btnStep3MultiMonthlyAdd As System.Windows.Forms.Button
    Private WithEvents pnlNoDatagridRows As System.Windows.Forms.Panel
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dgvInvoices As System.Windows.Forms.DataGridView
    Friend WithEvents txtStep5DiscountAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents cboStep5InvoiceDateGenerationOption As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
