<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmBACS
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents txtReference As System.Windows.Forms.TextBox
	Public WithEvents txtSequenceNumber As System.Windows.Forms.TextBox
	Public WithEvents txtBureauBacsNumber As System.Windows.Forms.TextBox
	Public WithEvents txtCompBacsNo As System.Windows.Forms.TextBox
	Public WithEvents txtSubmissionNo As System.Windows.Forms.TextBox
	Public WithEvents txtSectionNo As System.Windows.Forms.TextBox
	Public WithEvents optBACSApacs18 As System.Windows.Forms.RadioButton
	Public WithEvents optBACSCrownLine As System.Windows.Forms.RadioButton
	Public WithEvents optBACSNatWestBankLine As System.Windows.Forms.RadioButton
	Public WithEvents optBACSNatWest As System.Windows.Forms.RadioButton
	Public WithEvents chkChapsAdvice As System.Windows.Forms.CheckBox
	Public WithEvents txtCHAPSNarrative As System.Windows.Forms.TextBox
	Public WithEvents optBACSRoyLine As System.Windows.Forms.RadioButton
	Public WithEvents optBACSLloyds As System.Windows.Forms.RadioButton
	Public WithEvents txtRemitters As System.Windows.Forms.TextBox
	Public WithEvents txtBeneficiary As System.Windows.Forms.TextBox
	Public WithEvents optBACSHOBS As System.Windows.Forms.RadioButton
	Public WithEvents optBACSHexagon As System.Windows.Forms.RadioButton
	Public WithEvents optBACSPT2000 As System.Windows.Forms.RadioButton
	Public WithEvents optBACSAIB As System.Windows.Forms.RadioButton
	Public WithEvents optBACSHSBC As System.Windows.Forms.RadioButton
	Public WithEvents optBACSWebBACS As System.Windows.Forms.RadioButton
	Public WithEvents optBACSBarclays As System.Windows.Forms.RadioButton
	Public WithEvents optBACSStandard As System.Windows.Forms.RadioButton
	Public WithEvents optBACNone As System.Windows.Forms.RadioButton
	Public WithEvents optBACSBACSGENIE As System.Windows.Forms.RadioButton
	Public WithEvents mecProcessing As System.Windows.Forms.MaskedTextBox
	Public WithEvents lblReference As System.Windows.Forms.Label
	Public WithEvents lblSequenceNumber As System.Windows.Forms.Label
	Public WithEvents lblBureauBacsNumber As System.Windows.Forms.Label
	Public WithEvents lblCompBacsNo As System.Windows.Forms.Label
	Public WithEvents lblSubmission As System.Windows.Forms.Label
	Public WithEvents lblSectionNumber As System.Windows.Forms.Label
	Public WithEvents lblChapsAdvice As System.Windows.Forms.Label
	Public WithEvents lblCHAPSPayment As System.Windows.Forms.Label
	Public WithEvents lblBeneficiary As System.Windows.Forms.Label
	Public WithEvents lblRemitters As System.Windows.Forms.Label
	Public WithEvents lblProcessingDate As System.Windows.Forms.Label
	Public WithEvents fraTitle As System.Windows.Forms.GroupBox
	Public WithEvents cmdSearch As System.Windows.Forms.Button
	Public WithEvents lblDestination As System.Windows.Forms.Label
	Public WithEvents fraFileLocation As System.Windows.Forms.GroupBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents optBACS As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.fraTitle = New System.Windows.Forms.GroupBox()
		Me.optBACSLloydsCommercialBankingOnline = New System.Windows.Forms.RadioButton()
		Me.txtPaymentReference = New System.Windows.Forms.TextBox()
		Me.lblPaymentReference = New System.Windows.Forms.Label()
		Me.optSEB = New System.Windows.Forms.RadioButton()
		Me.optSantanderConnect = New System.Windows.Forms.RadioButton()
		Me.chkIncludeSUN = New System.Windows.Forms.CheckBox()
		Me.radLloydsCOL = New System.Windows.Forms.RadioButton()
		Me.radBarclaysInternetBanking = New System.Windows.Forms.RadioButton()
		Me.grpPayType = New System.Windows.Forms.GroupBox()
		Me.radC = New System.Windows.Forms.RadioButton()
		Me.RadF = New System.Windows.Forms.RadioButton()
		Me.radB = New System.Windows.Forms.RadioButton()
		Me.radNorthernBank = New System.Windows.Forms.RadioButton()
		Me.radBacsTel = New System.Windows.Forms.RadioButton()
		Me.radClydesdale = New System.Windows.Forms.RadioButton()
		Me.chkBankofAmerica = New System.Windows.Forms.CheckBox()
		Me.radBankofScotland = New System.Windows.Forms.RadioButton()
		Me.RadNab = New System.Windows.Forms.RadioButton()
		Me.txtTemplateRef = New System.Windows.Forms.TextBox()
		Me.lblTemplateRef = New System.Windows.Forms.Label()
		Me.fraPaymentType = New System.Windows.Forms.GroupBox()
		Me.optBulk = New System.Windows.Forms.RadioButton()
		Me.optUrgent = New System.Windows.Forms.RadioButton()
		Me.optStandard = New System.Windows.Forms.RadioButton()
		Me.RadNatWestBankLine = New System.Windows.Forms.RadioButton()
		Me.txtReference = New System.Windows.Forms.TextBox()
		Me.txtSequenceNumber = New System.Windows.Forms.TextBox()
		Me.txtBureauBacsNumber = New System.Windows.Forms.TextBox()
		Me.txtCompBacsNo = New System.Windows.Forms.TextBox()
		Me.txtSubmissionNo = New System.Windows.Forms.TextBox()
		Me.txtSectionNo = New System.Windows.Forms.TextBox()
		Me.optBACSApacs18 = New System.Windows.Forms.RadioButton()
		Me.optBACSCrownLine = New System.Windows.Forms.RadioButton()
		Me.optBACSNatWestBankLine = New System.Windows.Forms.RadioButton()
		Me.optBACSNatWest = New System.Windows.Forms.RadioButton()
		Me.chkChapsAdvice = New System.Windows.Forms.CheckBox()
		Me.txtCHAPSNarrative = New System.Windows.Forms.TextBox()
		Me.optBACSRoyLine = New System.Windows.Forms.RadioButton()
		Me.optBACSLloyds = New System.Windows.Forms.RadioButton()
		Me.txtRemitters = New System.Windows.Forms.TextBox()
		Me.txtBeneficiary = New System.Windows.Forms.TextBox()
		Me.optBACSHOBS = New System.Windows.Forms.RadioButton()
		Me.optBACSHexagon = New System.Windows.Forms.RadioButton()
		Me.optBACSPT2000 = New System.Windows.Forms.RadioButton()
		Me.optBACSAIB = New System.Windows.Forms.RadioButton()
		Me.optBACSHSBC = New System.Windows.Forms.RadioButton()
		Me.optBACSWebBACS = New System.Windows.Forms.RadioButton()
		Me.optBACSBarclays = New System.Windows.Forms.RadioButton()
		Me.optBACSStandard = New System.Windows.Forms.RadioButton()
		Me.optBACNone = New System.Windows.Forms.RadioButton()
		Me.optBACSBACSGENIE = New System.Windows.Forms.RadioButton()
		Me.mecProcessing = New System.Windows.Forms.MaskedTextBox()
		Me.lblReference = New System.Windows.Forms.Label()
		Me.lblSequenceNumber = New System.Windows.Forms.Label()
		Me.lblBureauBacsNumber = New System.Windows.Forms.Label()
		Me.lblCompBacsNo = New System.Windows.Forms.Label()
		Me.lblSubmission = New System.Windows.Forms.Label()
		Me.lblSectionNumber = New System.Windows.Forms.Label()
		Me.lblChapsAdvice = New System.Windows.Forms.Label()
		Me.lblCHAPSPayment = New System.Windows.Forms.Label()
		Me.lblBeneficiary = New System.Windows.Forms.Label()
		Me.lblRemitters = New System.Windows.Forms.Label()
		Me.lblProcessingDate = New System.Windows.Forms.Label()
		Me.fraFileLocation = New System.Windows.Forms.GroupBox()
		Me.cmdSearch = New System.Windows.Forms.Button()
		Me.lblDestination = New System.Windows.Forms.Label()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.optBACS = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.fraTitle.SuspendLayout()
		Me.grpPayType.SuspendLayout()
		Me.fraPaymentType.SuspendLayout()
		Me.fraFileLocation.SuspendLayout()
		CType(Me.optBACS, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(473, 774)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(66, 25)
		Me.cmdCancel.TabIndex = 30
		Me.cmdCancel.Text = "&Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'fraTitle
		'
		Me.fraTitle.BackColor = System.Drawing.SystemColors.Control
		Me.fraTitle.Controls.Add(Me.optBACSLloydsCommercialBankingOnline)
		Me.fraTitle.Controls.Add(Me.txtPaymentReference)
		Me.fraTitle.Controls.Add(Me.lblPaymentReference)
		Me.fraTitle.Controls.Add(Me.optSEB)
		Me.fraTitle.Controls.Add(Me.optSantanderConnect)
		Me.fraTitle.Controls.Add(Me.chkIncludeSUN)
		Me.fraTitle.Controls.Add(Me.radLloydsCOL)
		Me.fraTitle.Controls.Add(Me.radBarclaysInternetBanking)
		Me.fraTitle.Controls.Add(Me.grpPayType)
		Me.fraTitle.Controls.Add(Me.radNorthernBank)
		Me.fraTitle.Controls.Add(Me.radBacsTel)
		Me.fraTitle.Controls.Add(Me.radClydesdale)
		Me.fraTitle.Controls.Add(Me.chkBankofAmerica)
		Me.fraTitle.Controls.Add(Me.radBankofScotland)
		Me.fraTitle.Controls.Add(Me.RadNab)
		Me.fraTitle.Controls.Add(Me.txtTemplateRef)
		Me.fraTitle.Controls.Add(Me.lblTemplateRef)
		Me.fraTitle.Controls.Add(Me.fraPaymentType)
		Me.fraTitle.Controls.Add(Me.RadNatWestBankLine)
		Me.fraTitle.Controls.Add(Me.txtReference)
		Me.fraTitle.Controls.Add(Me.txtSequenceNumber)
		Me.fraTitle.Controls.Add(Me.txtBureauBacsNumber)
		Me.fraTitle.Controls.Add(Me.txtCompBacsNo)
		Me.fraTitle.Controls.Add(Me.txtSubmissionNo)
		Me.fraTitle.Controls.Add(Me.txtSectionNo)
		Me.fraTitle.Controls.Add(Me.optBACSApacs18)
		Me.fraTitle.Controls.Add(Me.optBACSCrownLine)
		Me.fraTitle.Controls.Add(Me.optBACSNatWestBankLine)
		Me.fraTitle.Controls.Add(Me.optBACSNatWest)
		Me.fraTitle.Controls.Add(Me.chkChapsAdvice)
		Me.fraTitle.Controls.Add(Me.txtCHAPSNarrative)
		Me.fraTitle.Controls.Add(Me.optBACSRoyLine)
		Me.fraTitle.Controls.Add(Me.optBACSLloyds)
		Me.fraTitle.Controls.Add(Me.txtRemitters)
		Me.fraTitle.Controls.Add(Me.txtBeneficiary)
		Me.fraTitle.Controls.Add(Me.optBACSHOBS)
		Me.fraTitle.Controls.Add(Me.optBACSHexagon)
		Me.fraTitle.Controls.Add(Me.optBACSPT2000)
		Me.fraTitle.Controls.Add(Me.optBACSAIB)
		Me.fraTitle.Controls.Add(Me.optBACSHSBC)
		Me.fraTitle.Controls.Add(Me.optBACSWebBACS)
		Me.fraTitle.Controls.Add(Me.optBACSBarclays)
		Me.fraTitle.Controls.Add(Me.optBACSStandard)
		Me.fraTitle.Controls.Add(Me.optBACNone)
		Me.fraTitle.Controls.Add(Me.optBACSBACSGENIE)
		Me.fraTitle.Controls.Add(Me.mecProcessing)
		Me.fraTitle.Controls.Add(Me.lblReference)
		Me.fraTitle.Controls.Add(Me.lblSequenceNumber)
		Me.fraTitle.Controls.Add(Me.lblBureauBacsNumber)
		Me.fraTitle.Controls.Add(Me.lblCompBacsNo)
		Me.fraTitle.Controls.Add(Me.lblSubmission)
		Me.fraTitle.Controls.Add(Me.lblSectionNumber)
		Me.fraTitle.Controls.Add(Me.lblChapsAdvice)
		Me.fraTitle.Controls.Add(Me.lblCHAPSPayment)
		Me.fraTitle.Controls.Add(Me.lblBeneficiary)
		Me.fraTitle.Controls.Add(Me.lblRemitters)
		Me.fraTitle.Controls.Add(Me.lblProcessingDate)
		Me.fraTitle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraTitle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTitle.Location = New System.Drawing.Point(8, 8)
		Me.fraTitle.Name = "fraTitle"
		Me.fraTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTitle.Size = New System.Drawing.Size(527, 683)
		Me.fraTitle.TabIndex = 32
		Me.fraTitle.TabStop = False
		Me.fraTitle.Text = "Select a format for the output BACS file ..."
		'
		'optBACSLloydsCommercialBankingOnline
		'
		Me.optBACSLloydsCommercialBankingOnline.BackColor = System.Drawing.SystemColors.Control
		Me.optBACSLloydsCommercialBankingOnline.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBACSLloydsCommercialBankingOnline.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBACSLloydsCommercialBankingOnline.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBACSLloydsCommercialBankingOnline.Location = New System.Drawing.Point(16, 649)
		Me.optBACSLloydsCommercialBankingOnline.Name = "optBACSLloydsCommercialBankingOnline"
		Me.optBACSLloydsCommercialBankingOnline.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBACSLloydsCommercialBankingOnline.Size = New System.Drawing.Size(241, 23)
		Me.optBACSLloydsCommercialBankingOnline.TabIndex = 63
		Me.optBACSLloydsCommercialBankingOnline.Text = "Lloyds Online Commercial Banking"
		Me.optBACSLloydsCommercialBankingOnline.UseVisualStyleBackColor = False
		'
		'txtPaymentReference
		'
		Me.txtPaymentReference.Location = New System.Drawing.Point(313, 528)
		Me.txtPaymentReference.MaxLength = 18
		Me.txtPaymentReference.Name = "txtPaymentReference"
		Me.txtPaymentReference.Size = New System.Drawing.Size(195, 20)
		Me.txtPaymentReference.TabIndex = 61
		'
		'lblPaymentReference
		'
		Me.lblPaymentReference.AutoSize = True
		Me.lblPaymentReference.Location = New System.Drawing.Point(207, 531)
		Me.lblPaymentReference.Name = "lblPaymentReference"
		Me.lblPaymentReference.Size = New System.Drawing.Size(102, 14)
		Me.lblPaymentReference.TabIndex = 60
		Me.lblPaymentReference.Text = "Payment Reference"
		'
		'optSEB
		'
		Me.optSEB.BackColor = System.Drawing.SystemColors.Control
		Me.optSEB.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSEB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optSEB.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSEB.Location = New System.Drawing.Point(16, 626)
		Me.optSEB.Name = "optSEB"
		Me.optSEB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSEB.Size = New System.Drawing.Size(121, 17)
		Me.optSEB.TabIndex = 59
		Me.optSEB.Text = "SEB"
		Me.optSEB.UseVisualStyleBackColor = False
		'
		'optSantanderConnect
		'
		Me.optSantanderConnect.BackColor = System.Drawing.SystemColors.Control
		Me.optSantanderConnect.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSantanderConnect.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optSantanderConnect.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSantanderConnect.Location = New System.Drawing.Point(16, 603)
		Me.optSantanderConnect.Name = "optSantanderConnect"
		Me.optSantanderConnect.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSantanderConnect.Size = New System.Drawing.Size(121, 17)
		Me.optSantanderConnect.TabIndex = 57
		Me.optSantanderConnect.Text = "Santander Connect"
		Me.optSantanderConnect.UseVisualStyleBackColor = False
		'
		'chkIncludeSUN
		'
		Me.chkIncludeSUN.AutoSize = True
		Me.chkIncludeSUN.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkIncludeSUN.Location = New System.Drawing.Point(424, 367)
		Me.chkIncludeSUN.Name = "chkIncludeSUN"
		Me.chkIncludeSUN.Size = New System.Drawing.Size(69, 18)
		Me.chkIncludeSUN.TabIndex = 56
		Me.chkIncludeSUN.Text = "HSBCnet"
		Me.chkIncludeSUN.UseVisualStyleBackColor = True
		'
		'radLloydsCOL
		'
		Me.radLloydsCOL.BackColor = System.Drawing.SystemColors.Control
		Me.radLloydsCOL.Cursor = System.Windows.Forms.Cursors.Default
		Me.radLloydsCOL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.radLloydsCOL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.radLloydsCOL.Location = New System.Drawing.Point(16, 551)
		Me.radLloydsCOL.Name = "radLloydsCOL"
		Me.radLloydsCOL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.radLloydsCOL.Size = New System.Drawing.Size(241, 23)
		Me.radLloydsCOL.TabIndex = 55
		Me.radLloydsCOL.Text = "Lloyds Commercial Banking (COL BACS)"
		Me.radLloydsCOL.UseVisualStyleBackColor = False
		'
		'radBarclaysInternetBanking
		'
		Me.radBarclaysInternetBanking.BackColor = System.Drawing.SystemColors.Control
		Me.radBarclaysInternetBanking.Cursor = System.Windows.Forms.Cursors.Default
		Me.radBarclaysInternetBanking.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.radBarclaysInternetBanking.ForeColor = System.Drawing.SystemColors.ControlText
		Me.radBarclaysInternetBanking.Location = New System.Drawing.Point(16, 531)
		Me.radBarclaysInternetBanking.Name = "radBarclaysInternetBanking"
		Me.radBarclaysInternetBanking.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.radBarclaysInternetBanking.Size = New System.Drawing.Size(185, 17)
		Me.radBarclaysInternetBanking.TabIndex = 53
		Me.radBarclaysInternetBanking.Text = "Barclays Internet Banking"
		Me.radBarclaysInternetBanking.UseVisualStyleBackColor = False
		'
		'grpPayType
		'
		Me.grpPayType.Controls.Add(Me.radC)
		Me.grpPayType.Controls.Add(Me.RadF)
		Me.grpPayType.Controls.Add(Me.radB)
		Me.grpPayType.Location = New System.Drawing.Point(172, 405)
		Me.grpPayType.Name = "grpPayType"
		Me.grpPayType.Size = New System.Drawing.Size(274, 74)
		Me.grpPayType.TabIndex = 53
		Me.grpPayType.TabStop = False
		Me.grpPayType.Text = "Payment Type "
		'
		'radC
		'
		Me.radC.AutoSize = True
		Me.radC.Location = New System.Drawing.Point(8, 50)
		Me.radC.Name = "radC"
		Me.radC.Size = New System.Drawing.Size(121, 18)
		Me.radC.TabIndex = 2
		Me.radC.Text = "C - CHAPS payment"
		Me.radC.UseVisualStyleBackColor = True
		'
		'RadF
		'
		Me.RadF.AutoSize = True
		Me.RadF.Location = New System.Drawing.Point(8, 30)
		Me.RadF.Name = "RadF"
		Me.RadF.Size = New System.Drawing.Size(113, 18)
		Me.RadF.TabIndex = 1
		Me.RadF.Text = "F -Faster Payment"
		Me.RadF.UseVisualStyleBackColor = True
		'
		'radB
		'
		Me.radB.AutoSize = True
		Me.radB.Checked = True
		Me.radB.Location = New System.Drawing.Point(8, 12)
		Me.radB.Name = "radB"
		Me.radB.Size = New System.Drawing.Size(112, 18)
		Me.radB.TabIndex = 0
		Me.radB.TabStop = True
		Me.radB.Text = "B -BACS payment"
		Me.radB.UseVisualStyleBackColor = True
		'
		'radNorthernBank
		'
		Me.radNorthernBank.BackColor = System.Drawing.SystemColors.Control
		Me.radNorthernBank.Cursor = System.Windows.Forms.Cursors.Default
		Me.radNorthernBank.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.radNorthernBank.ForeColor = System.Drawing.SystemColors.ControlText
		Me.radNorthernBank.Location = New System.Drawing.Point(16, 508)
		Me.radNorthernBank.Name = "radNorthernBank"
		Me.radNorthernBank.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.radNorthernBank.Size = New System.Drawing.Size(97, 17)
		Me.radNorthernBank.TabIndex = 52
		Me.radNorthernBank.Text = "Northern Bank"
		Me.radNorthernBank.UseVisualStyleBackColor = False
		'
		'radBacsTel
		'
		Me.radBacsTel.BackColor = System.Drawing.SystemColors.Control
		Me.radBacsTel.Checked = True
		Me.radBacsTel.Cursor = System.Windows.Forms.Cursors.Default
		Me.radBacsTel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.radBacsTel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.radBacsTel.Location = New System.Drawing.Point(16, 485)
		Me.radBacsTel.Name = "radBacsTel"
		Me.radBacsTel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.radBacsTel.Size = New System.Drawing.Size(185, 17)
		Me.radBacsTel.TabIndex = 51
		Me.radBacsTel.TabStop = True
		Me.radBacsTel.Text = "BACSTEL-IP "
		Me.radBacsTel.UseVisualStyleBackColor = False
		'
		'radClydesdale
		'
		Me.radClydesdale.BackColor = System.Drawing.SystemColors.Control
		Me.radClydesdale.Checked = True
		Me.radClydesdale.Cursor = System.Windows.Forms.Cursors.Default
		Me.radClydesdale.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.radClydesdale.ForeColor = System.Drawing.SystemColors.ControlText
		Me.radClydesdale.Location = New System.Drawing.Point(16, 462)
		Me.radClydesdale.Name = "radClydesdale"
		Me.radClydesdale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.radClydesdale.Size = New System.Drawing.Size(185, 17)
		Me.radClydesdale.TabIndex = 50
		Me.radClydesdale.TabStop = True
		Me.radClydesdale.Text = "Clydesdale Bank EFT"
		Me.radClydesdale.UseVisualStyleBackColor = False
		'
		'chkBankofAmerica
		'
		Me.chkBankofAmerica.AutoSize = True
		Me.chkBankofAmerica.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkBankofAmerica.Location = New System.Drawing.Point(224, 368)
		Me.chkBankofAmerica.Name = "chkBankofAmerica"
		Me.chkBankofAmerica.Size = New System.Drawing.Size(105, 18)
		Me.chkBankofAmerica.TabIndex = 51
		Me.chkBankofAmerica.Text = "Bank of America"
		Me.chkBankofAmerica.UseVisualStyleBackColor = True
		'
		'radBankofScotland
		'
		Me.radBankofScotland.BackColor = System.Drawing.SystemColors.Control
		Me.radBankofScotland.Checked = True
		Me.radBankofScotland.Cursor = System.Windows.Forms.Cursors.Default
		Me.radBankofScotland.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.radBankofScotland.ForeColor = System.Drawing.SystemColors.ControlText
		Me.radBankofScotland.Location = New System.Drawing.Point(16, 439)
		Me.radBankofScotland.Name = "radBankofScotland"
		Me.radBankofScotland.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.radBankofScotland.Size = New System.Drawing.Size(185, 17)
		Me.radBankofScotland.TabIndex = 49
		Me.radBankofScotland.TabStop = True
		Me.radBankofScotland.Text = "Bank of Scotland"
		Me.radBankofScotland.UseVisualStyleBackColor = False
		'
		'RadNab
		'
		Me.RadNab.BackColor = System.Drawing.SystemColors.Control
		Me.RadNab.Cursor = System.Windows.Forms.Cursors.Default
		Me.RadNab.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RadNab.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RadNab.Location = New System.Drawing.Point(16, 416)
		Me.RadNab.Name = "RadNab"
		Me.RadNab.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RadNab.Size = New System.Drawing.Size(97, 17)
		Me.RadNab.TabIndex = 48
		Me.RadNab.Text = "NAB"
		Me.RadNab.UseVisualStyleBackColor = False
		'
		'txtTemplateRef
		'
		Me.txtTemplateRef.Location = New System.Drawing.Point(312, 293)
		Me.txtTemplateRef.MaxLength = 18
		Me.txtTemplateRef.Name = "txtTemplateRef"
		Me.txtTemplateRef.Size = New System.Drawing.Size(133, 20)
		Me.txtTemplateRef.TabIndex = 47
		'
		'lblTemplateRef
		'
		Me.lblTemplateRef.AutoSize = True
		Me.lblTemplateRef.Location = New System.Drawing.Point(169, 296)
		Me.lblTemplateRef.Name = "lblTemplateRef"
		Me.lblTemplateRef.Size = New System.Drawing.Size(103, 14)
		Me.lblTemplateRef.TabIndex = 46
		Me.lblTemplateRef.Text = "Template Reference"
		'
		'fraPaymentType
		'
		Me.fraPaymentType.Controls.Add(Me.optBulk)
		Me.fraPaymentType.Controls.Add(Me.optUrgent)
		Me.fraPaymentType.Controls.Add(Me.optStandard)
		Me.fraPaymentType.Location = New System.Drawing.Point(171, 212)
		Me.fraPaymentType.Name = "fraPaymentType"
		Me.fraPaymentType.Size = New System.Drawing.Size(274, 74)
		Me.fraPaymentType.TabIndex = 45
		Me.fraPaymentType.TabStop = False
		Me.fraPaymentType.Text = "Payment Type "
		'
		'optBulk
		'
		Me.optBulk.AutoSize = True
		Me.optBulk.Location = New System.Drawing.Point(8, 51)
		Me.optBulk.Name = "optBulk"
		Me.optBulk.Size = New System.Drawing.Size(92, 18)
		Me.optBulk.TabIndex = 2
		Me.optBulk.TabStop = True
		Me.optBulk.Text = "Bulk Domestic"
		Me.optBulk.UseVisualStyleBackColor = True
		'
		'optUrgent
		'
		Me.optUrgent.AutoSize = True
		Me.optUrgent.Location = New System.Drawing.Point(8, 30)
		Me.optUrgent.Name = "optUrgent"
		Me.optUrgent.Size = New System.Drawing.Size(104, 18)
		Me.optUrgent.TabIndex = 1
		Me.optUrgent.TabStop = True
		Me.optUrgent.Text = "Urgent Domestic"
		Me.optUrgent.UseVisualStyleBackColor = True
		'
		'optStandard
		'
		Me.optStandard.AutoSize = True
		Me.optStandard.Location = New System.Drawing.Point(8, 12)
		Me.optStandard.Name = "optStandard"
		Me.optStandard.Size = New System.Drawing.Size(116, 18)
		Me.optStandard.TabIndex = 0
		Me.optStandard.TabStop = True
		Me.optStandard.Text = "Standard Domestic"
		Me.optStandard.UseVisualStyleBackColor = True
		'
		'RadNatWestBankLine
		'
		Me.RadNatWestBankLine.BackColor = System.Drawing.SystemColors.Control
		Me.RadNatWestBankLine.Cursor = System.Windows.Forms.Cursors.Default
		Me.RadNatWestBankLine.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RadNatWestBankLine.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RadNatWestBankLine.Location = New System.Drawing.Point(16, 391)
		Me.RadNatWestBankLine.Name = "RadNatWestBankLine"
		Me.RadNatWestBankLine.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RadNatWestBankLine.Size = New System.Drawing.Size(241, 24)
		Me.RadNatWestBankLine.TabIndex = 44
		Me.RadNatWestBankLine.Text = "NatWest Bankline (Internet) "
		Me.RadNatWestBankLine.UseVisualStyleBackColor = False
		'
		'txtReference
		'
		Me.txtReference.AcceptsReturn = True
		Me.txtReference.BackColor = System.Drawing.SystemColors.Window
		Me.txtReference.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtReference.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtReference.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtReference.Location = New System.Drawing.Point(244, 336)
		Me.txtReference.MaxLength = 25
		Me.txtReference.Multiline = True
		Me.txtReference.Name = "txtReference"
		Me.txtReference.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtReference.Size = New System.Drawing.Size(264, 25)
		Me.txtReference.TabIndex = 26
		Me.txtReference.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtReference.Visible = False
		'
		'txtSequenceNumber
		'
		Me.txtSequenceNumber.AcceptsReturn = True
		Me.txtSequenceNumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtSequenceNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSequenceNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSequenceNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSequenceNumber.Location = New System.Drawing.Point(312, 240)
		Me.txtSequenceNumber.MaxLength = 4
		Me.txtSequenceNumber.Name = "txtSequenceNumber"
		Me.txtSequenceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSequenceNumber.Size = New System.Drawing.Size(69, 20)
		Me.txtSequenceNumber.TabIndex = 22
		Me.txtSequenceNumber.Text = "0001"
		Me.txtSequenceNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtSequenceNumber.Visible = False
		'
		'txtBureauBacsNumber
		'
		Me.txtBureauBacsNumber.AcceptsReturn = True
		Me.txtBureauBacsNumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtBureauBacsNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBureauBacsNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtBureauBacsNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBureauBacsNumber.Location = New System.Drawing.Point(312, 312)
		Me.txtBureauBacsNumber.MaxLength = 18
		Me.txtBureauBacsNumber.Name = "txtBureauBacsNumber"
		Me.txtBureauBacsNumber.ReadOnly = True
		Me.txtBureauBacsNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBureauBacsNumber.Size = New System.Drawing.Size(69, 20)
		Me.txtBureauBacsNumber.TabIndex = 25
		Me.txtBureauBacsNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtBureauBacsNumber.Visible = False
		'
		'txtCompBacsNo
		'
		Me.txtCompBacsNo.AcceptsReturn = True
		Me.txtCompBacsNo.BackColor = System.Drawing.SystemColors.Window
		Me.txtCompBacsNo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCompBacsNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCompBacsNo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCompBacsNo.Location = New System.Drawing.Point(312, 288)
		Me.txtCompBacsNo.MaxLength = 18
		Me.txtCompBacsNo.Name = "txtCompBacsNo"
		Me.txtCompBacsNo.ReadOnly = True
		Me.txtCompBacsNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCompBacsNo.Size = New System.Drawing.Size(69, 20)
		Me.txtCompBacsNo.TabIndex = 24
		Me.txtCompBacsNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtCompBacsNo.Visible = False
		'
		'txtSubmissionNo
		'
		Me.txtSubmissionNo.AcceptsReturn = True
		Me.txtSubmissionNo.BackColor = System.Drawing.SystemColors.Window
		Me.txtSubmissionNo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSubmissionNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSubmissionNo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSubmissionNo.Location = New System.Drawing.Point(312, 264)
		Me.txtSubmissionNo.MaxLength = 6
		Me.txtSubmissionNo.Name = "txtSubmissionNo"
		Me.txtSubmissionNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSubmissionNo.Size = New System.Drawing.Size(69, 20)
		Me.txtSubmissionNo.TabIndex = 23
		Me.txtSubmissionNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtSubmissionNo.Visible = False
		'
		'txtSectionNo
		'
		Me.txtSectionNo.AcceptsReturn = True
		Me.txtSectionNo.BackColor = System.Drawing.SystemColors.Window
		Me.txtSectionNo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSectionNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSectionNo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSectionNo.Location = New System.Drawing.Point(312, 216)
		Me.txtSectionNo.MaxLength = 4
		Me.txtSectionNo.Name = "txtSectionNo"
		Me.txtSectionNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSectionNo.Size = New System.Drawing.Size(69, 20)
		Me.txtSectionNo.TabIndex = 21
		Me.txtSectionNo.Text = "0001"
		Me.txtSectionNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtSectionNo.Visible = False
		'
		'optBACSApacs18
		'
		Me.optBACSApacs18.BackColor = System.Drawing.SystemColors.Control
		Me.optBACSApacs18.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBACSApacs18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBACSApacs18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBACS.SetIndex(Me.optBACSApacs18, CType(15, Short))
		Me.optBACSApacs18.Location = New System.Drawing.Point(16, 368)
		Me.optBACSApacs18.Name = "optBACSApacs18"
		Me.optBACSApacs18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBACSApacs18.Size = New System.Drawing.Size(81, 17)
		Me.optBACSApacs18.TabIndex = 14
		Me.optBACSApacs18.Text = "Apacs 18"
		Me.optBACSApacs18.UseVisualStyleBackColor = False
		'
		'optBACSCrownLine
		'
		Me.optBACSCrownLine.BackColor = System.Drawing.SystemColors.Control
		Me.optBACSCrownLine.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBACSCrownLine.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBACSCrownLine.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBACS.SetIndex(Me.optBACSCrownLine, CType(14, Short))
		Me.optBACSCrownLine.Location = New System.Drawing.Point(16, 344)
		Me.optBACSCrownLine.Name = "optBACSCrownLine"
		Me.optBACSCrownLine.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBACSCrownLine.Size = New System.Drawing.Size(153, 17)
		Me.optBACSCrownLine.TabIndex = 13
		Me.optBACSCrownLine.Text = "Coutts Crownline 2000"
		Me.optBACSCrownLine.UseVisualStyleBackColor = False
		'
		'optBACSNatWestBankLine
		'
		Me.optBACSNatWestBankLine.BackColor = System.Drawing.SystemColors.Control
		Me.optBACSNatWestBankLine.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBACSNatWestBankLine.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBACSNatWestBankLine.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBACS.SetIndex(Me.optBACSNatWestBankLine, CType(13, Short))
		Me.optBACSNatWestBankLine.Location = New System.Drawing.Point(16, 320)
		Me.optBACSNatWestBankLine.Name = "optBACSNatWestBankLine"
		Me.optBACSNatWestBankLine.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBACSNatWestBankLine.Size = New System.Drawing.Size(145, 17)
		Me.optBACSNatWestBankLine.TabIndex = 12
		Me.optBACSNatWestBankLine.Text = "NatWest BankLine"
		Me.optBACSNatWestBankLine.UseVisualStyleBackColor = False
		'
		'optBACSNatWest
		'
		Me.optBACSNatWest.BackColor = System.Drawing.SystemColors.Control
		Me.optBACSNatWest.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBACSNatWest.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBACSNatWest.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBACS.SetIndex(Me.optBACSNatWest, CType(12, Short))
		Me.optBACSNatWest.Location = New System.Drawing.Point(16, 580)
		Me.optBACSNatWest.Name = "optBACSNatWest"
		Me.optBACSNatWest.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBACSNatWest.Size = New System.Drawing.Size(97, 17)
		Me.optBACSNatWest.TabIndex = 54
		Me.optBACSNatWest.Text = "NatWest"
		Me.optBACSNatWest.UseVisualStyleBackColor = False
		'
		'chkChapsAdvice
		'
		Me.chkChapsAdvice.BackColor = System.Drawing.SystemColors.Control
		Me.chkChapsAdvice.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkChapsAdvice.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkChapsAdvice.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkChapsAdvice.Location = New System.Drawing.Point(312, 96)
		Me.chkChapsAdvice.Name = "chkChapsAdvice"
		Me.chkChapsAdvice.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkChapsAdvice.Size = New System.Drawing.Size(17, 13)
		Me.chkChapsAdvice.TabIndex = 16
		Me.chkChapsAdvice.UseVisualStyleBackColor = False
		'
		'txtCHAPSNarrative
		'
		Me.txtCHAPSNarrative.AcceptsReturn = True
		Me.txtCHAPSNarrative.BackColor = System.Drawing.SystemColors.Window
		Me.txtCHAPSNarrative.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCHAPSNarrative.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCHAPSNarrative.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCHAPSNarrative.Location = New System.Drawing.Point(312, 120)
		Me.txtCHAPSNarrative.MaxLength = 18
		Me.txtCHAPSNarrative.Name = "txtCHAPSNarrative"
		Me.txtCHAPSNarrative.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCHAPSNarrative.Size = New System.Drawing.Size(133, 20)
		Me.txtCHAPSNarrative.TabIndex = 17
		Me.txtCHAPSNarrative.Visible = False
		'
		'optBACSRoyLine
		'
		Me.optBACSRoyLine.BackColor = System.Drawing.SystemColors.Control
		Me.optBACSRoyLine.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBACSRoyLine.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBACSRoyLine.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBACS.SetIndex(Me.optBACSRoyLine, CType(11, Short))
		Me.optBACSRoyLine.Location = New System.Drawing.Point(16, 272)
		Me.optBACSRoyLine.Name = "optBACSRoyLine"
		Me.optBACSRoyLine.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBACSRoyLine.Size = New System.Drawing.Size(81, 17)
		Me.optBACSRoyLine.TabIndex = 10
		Me.optBACSRoyLine.Text = "RoyLine"
		Me.optBACSRoyLine.UseVisualStyleBackColor = False
		'
		'optBACSLloyds
		'
		Me.optBACSLloyds.BackColor = System.Drawing.SystemColors.Control
		Me.optBACSLloyds.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBACSLloyds.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBACSLloyds.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBACS.SetIndex(Me.optBACSLloyds, CType(10, Short))
		Me.optBACSLloyds.Location = New System.Drawing.Point(16, 248)
		Me.optBACSLloyds.Name = "optBACSLloyds"
		Me.optBACSLloyds.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBACSLloyds.Size = New System.Drawing.Size(137, 17)
		Me.optBACSLloyds.TabIndex = 9
		Me.optBACSLloyds.Text = "Lloyds\Online Banking"
		Me.optBACSLloyds.UseVisualStyleBackColor = False
		'
		'txtRemitters
		'
		Me.txtRemitters.AcceptsReturn = True
		Me.txtRemitters.BackColor = System.Drawing.SystemColors.Window
		Me.txtRemitters.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRemitters.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRemitters.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRemitters.Location = New System.Drawing.Point(312, 168)
		Me.txtRemitters.MaxLength = 18
		Me.txtRemitters.Name = "txtRemitters"
		Me.txtRemitters.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRemitters.Size = New System.Drawing.Size(133, 20)
		Me.txtRemitters.TabIndex = 19
		Me.txtRemitters.Visible = False
		'
		'txtBeneficiary
		'
		Me.txtBeneficiary.AcceptsReturn = True
		Me.txtBeneficiary.BackColor = System.Drawing.SystemColors.Window
		Me.txtBeneficiary.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBeneficiary.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtBeneficiary.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBeneficiary.Location = New System.Drawing.Point(312, 144)
		Me.txtBeneficiary.MaxLength = 18
		Me.txtBeneficiary.Name = "txtBeneficiary"
		Me.txtBeneficiary.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBeneficiary.Size = New System.Drawing.Size(133, 20)
		Me.txtBeneficiary.TabIndex = 18
		Me.txtBeneficiary.Visible = False
		'
		'optBACSHOBS
		'
		Me.optBACSHOBS.BackColor = System.Drawing.SystemColors.Control
		Me.optBACSHOBS.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBACSHOBS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBACSHOBS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBACS.SetIndex(Me.optBACSHOBS, CType(6, Short))
		Me.optBACSHOBS.Location = New System.Drawing.Point(16, 176)
		Me.optBACSHOBS.Name = "optBACSHOBS"
		Me.optBACSHOBS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBACSHOBS.Size = New System.Drawing.Size(129, 17)
		Me.optBACSHOBS.TabIndex = 6
		Me.optBACSHOBS.Text = "HOBS"
		Me.optBACSHOBS.UseVisualStyleBackColor = False
		'
		'optBACSHexagon
		'
		Me.optBACSHexagon.BackColor = System.Drawing.SystemColors.Control
		Me.optBACSHexagon.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBACSHexagon.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBACSHexagon.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBACS.SetIndex(Me.optBACSHexagon, CType(7, Short))
		Me.optBACSHexagon.Location = New System.Drawing.Point(16, 200)
		Me.optBACSHexagon.Name = "optBACSHexagon"
		Me.optBACSHexagon.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBACSHexagon.Size = New System.Drawing.Size(129, 17)
		Me.optBACSHexagon.TabIndex = 7
		Me.optBACSHexagon.Text = "HSBCnet"
		Me.optBACSHexagon.UseVisualStyleBackColor = False
		'
		'optBACSPT2000
		'
		Me.optBACSPT2000.BackColor = System.Drawing.SystemColors.Control
		Me.optBACSPT2000.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBACSPT2000.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBACSPT2000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBACS.SetIndex(Me.optBACSPT2000, CType(8, Short))
		Me.optBACSPT2000.Location = New System.Drawing.Point(16, 224)
		Me.optBACSPT2000.Name = "optBACSPT2000"
		Me.optBACSPT2000.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBACSPT2000.Size = New System.Drawing.Size(113, 17)
		Me.optBACSPT2000.TabIndex = 8
		Me.optBACSPT2000.Text = "PT2000"
		Me.optBACSPT2000.UseVisualStyleBackColor = False
		'
		'optBACSAIB
		'
		Me.optBACSAIB.BackColor = System.Drawing.SystemColors.Control
		Me.optBACSAIB.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBACSAIB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBACSAIB.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBACS.SetIndex(Me.optBACSAIB, CType(9, Short))
		Me.optBACSAIB.Location = New System.Drawing.Point(16, 296)
		Me.optBACSAIB.Name = "optBACSAIB"
		Me.optBACSAIB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBACSAIB.Size = New System.Drawing.Size(97, 17)
		Me.optBACSAIB.TabIndex = 11
		Me.optBACSAIB.Text = "AIB CSV Std 2 "
		Me.optBACSAIB.UseVisualStyleBackColor = False
		'
		'optBACSHSBC
		'
		Me.optBACSHSBC.BackColor = System.Drawing.SystemColors.Control
		Me.optBACSHSBC.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBACSHSBC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBACSHSBC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBACS.SetIndex(Me.optBACSHSBC, CType(5, Short))
		Me.optBACSHSBC.Location = New System.Drawing.Point(16, 152)
		Me.optBACSHSBC.Name = "optBACSHSBC"
		Me.optBACSHSBC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBACSHSBC.Size = New System.Drawing.Size(121, 17)
		Me.optBACSHSBC.TabIndex = 5
		Me.optBACSHSBC.Text = "&HSBC"
		Me.optBACSHSBC.UseVisualStyleBackColor = False
		'
		'optBACSWebBACS
		'
		Me.optBACSWebBACS.BackColor = System.Drawing.SystemColors.Control
		Me.optBACSWebBACS.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBACSWebBACS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBACSWebBACS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBACS.SetIndex(Me.optBACSWebBACS, CType(3, Short))
		Me.optBACSWebBACS.Location = New System.Drawing.Point(16, 96)
		Me.optBACSWebBACS.Name = "optBACSWebBACS"
		Me.optBACSWebBACS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBACSWebBACS.Size = New System.Drawing.Size(97, 17)
		Me.optBACSWebBACS.TabIndex = 3
		Me.optBACSWebBACS.Text = "&WEB BACS"
		Me.optBACSWebBACS.UseVisualStyleBackColor = False
		'
		'optBACSBarclays
		'
		Me.optBACSBarclays.BackColor = System.Drawing.SystemColors.Control
		Me.optBACSBarclays.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBACSBarclays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBACSBarclays.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBACS.SetIndex(Me.optBACSBarclays, CType(2, Short))
		Me.optBACSBarclays.Location = New System.Drawing.Point(16, 72)
		Me.optBACSBarclays.Name = "optBACSBarclays"
		Me.optBACSBarclays.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBACSBarclays.Size = New System.Drawing.Size(185, 17)
		Me.optBACSBarclays.TabIndex = 2
		Me.optBACSBarclays.Text = "Barclays Business Master format"
		Me.optBACSBarclays.UseVisualStyleBackColor = False
		'
		'optBACSStandard
		'
		Me.optBACSStandard.BackColor = System.Drawing.SystemColors.Control
		Me.optBACSStandard.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBACSStandard.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBACSStandard.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBACS.SetIndex(Me.optBACSStandard, CType(1, Short))
		Me.optBACSStandard.Location = New System.Drawing.Point(16, 48)
		Me.optBACSStandard.Name = "optBACSStandard"
		Me.optBACSStandard.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBACSStandard.Size = New System.Drawing.Size(153, 17)
		Me.optBACSStandard.TabIndex = 1
		Me.optBACSStandard.Text = "Standard format"
		Me.optBACSStandard.UseVisualStyleBackColor = False
		'
		'optBACNone
		'
		Me.optBACNone.BackColor = System.Drawing.SystemColors.Control
		Me.optBACNone.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBACNone.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBACNone.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBACS.SetIndex(Me.optBACNone, CType(0, Short))
		Me.optBACNone.Location = New System.Drawing.Point(16, 24)
		Me.optBACNone.Name = "optBACNone"
		Me.optBACNone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBACNone.Size = New System.Drawing.Size(153, 17)
		Me.optBACNone.TabIndex = 0
		Me.optBACNone.Text = "Do not create output file"
		Me.optBACNone.UseVisualStyleBackColor = False
		'
		'optBACSBACSGENIE
		'
		Me.optBACSBACSGENIE.BackColor = System.Drawing.SystemColors.Control
		Me.optBACSBACSGENIE.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBACSBACSGENIE.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBACSBACSGENIE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBACS.SetIndex(Me.optBACSBACSGENIE, CType(4, Short))
		Me.optBACSBACSGENIE.Location = New System.Drawing.Point(16, 116)
		Me.optBACSBACSGENIE.Name = "optBACSBACSGENIE"
		Me.optBACSBACSGENIE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBACSBACSGENIE.Size = New System.Drawing.Size(129, 33)
		Me.optBACSBACSGENIE.TabIndex = 4
		Me.optBACSBACSGENIE.Text = "NatWest PayAway or BACS &GENIE"
		Me.optBACSBACSGENIE.UseVisualStyleBackColor = False
		'
		'mecProcessing
		'
		Me.mecProcessing.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecProcessing.Location = New System.Drawing.Point(312, 192)
		Me.mecProcessing.Mask = "##/##/####"
		Me.mecProcessing.Name = "mecProcessing"
		Me.mecProcessing.Size = New System.Drawing.Size(72, 20)
		Me.mecProcessing.TabIndex = 20
		Me.mecProcessing.Visible = False
		'
		'lblReference
		'
		Me.lblReference.BackColor = System.Drawing.SystemColors.Control
		Me.lblReference.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblReference.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblReference.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblReference.Location = New System.Drawing.Point(168, 336)
		Me.lblReference.Name = "lblReference"
		Me.lblReference.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblReference.Size = New System.Drawing.Size(70, 35)
		Me.lblReference.TabIndex = 43
		Me.lblReference.Text = "User/Bureau Reference"
		Me.lblReference.Visible = False
		'
		'lblSequenceNumber
		'
		Me.lblSequenceNumber.BackColor = System.Drawing.SystemColors.Control
		Me.lblSequenceNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSequenceNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSequenceNumber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSequenceNumber.Location = New System.Drawing.Point(168, 240)
		Me.lblSequenceNumber.Name = "lblSequenceNumber"
		Me.lblSequenceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSequenceNumber.Size = New System.Drawing.Size(137, 17)
		Me.lblSequenceNumber.TabIndex = 42
		Me.lblSequenceNumber.Text = "File Sequence Number"
		Me.lblSequenceNumber.Visible = False
		'
		'lblBureauBacsNumber
		'
		Me.lblBureauBacsNumber.BackColor = System.Drawing.SystemColors.Control
		Me.lblBureauBacsNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBureauBacsNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBureauBacsNumber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBureauBacsNumber.Location = New System.Drawing.Point(168, 312)
		Me.lblBureauBacsNumber.Name = "lblBureauBacsNumber"
		Me.lblBureauBacsNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBureauBacsNumber.Size = New System.Drawing.Size(129, 17)
		Me.lblBureauBacsNumber.TabIndex = 41
		Me.lblBureauBacsNumber.Text = "Bureau BACS Number"
		Me.lblBureauBacsNumber.Visible = False
		'
		'lblCompBacsNo
		'
		Me.lblCompBacsNo.BackColor = System.Drawing.SystemColors.Control
		Me.lblCompBacsNo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCompBacsNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCompBacsNo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCompBacsNo.Location = New System.Drawing.Point(168, 288)
		Me.lblCompBacsNo.Name = "lblCompBacsNo"
		Me.lblCompBacsNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCompBacsNo.Size = New System.Drawing.Size(129, 17)
		Me.lblCompBacsNo.TabIndex = 40
		Me.lblCompBacsNo.Text = "Company BACS Number "
		Me.lblCompBacsNo.Visible = False
		'
		'lblSubmission
		'
		Me.lblSubmission.BackColor = System.Drawing.SystemColors.Control
		Me.lblSubmission.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSubmission.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSubmission.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSubmission.Location = New System.Drawing.Point(168, 264)
		Me.lblSubmission.Name = "lblSubmission"
		Me.lblSubmission.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSubmission.Size = New System.Drawing.Size(137, 17)
		Me.lblSubmission.TabIndex = 39
		Me.lblSubmission.Text = "Submission Serial Number "
		Me.lblSubmission.Visible = False
		'
		'lblSectionNumber
		'
		Me.lblSectionNumber.BackColor = System.Drawing.SystemColors.Control
		Me.lblSectionNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSectionNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSectionNumber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSectionNumber.Location = New System.Drawing.Point(168, 216)
		Me.lblSectionNumber.Name = "lblSectionNumber"
		Me.lblSectionNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSectionNumber.Size = New System.Drawing.Size(137, 17)
		Me.lblSectionNumber.TabIndex = 38
		Me.lblSectionNumber.Text = "File Section Number"
		Me.lblSectionNumber.Visible = False
		'
		'lblChapsAdvice
		'
		Me.lblChapsAdvice.BackColor = System.Drawing.SystemColors.Control
		Me.lblChapsAdvice.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblChapsAdvice.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblChapsAdvice.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblChapsAdvice.Location = New System.Drawing.Point(168, 96)
		Me.lblChapsAdvice.Name = "lblChapsAdvice"
		Me.lblChapsAdvice.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblChapsAdvice.Size = New System.Drawing.Size(129, 17)
		Me.lblChapsAdvice.TabIndex = 37
		Me.lblChapsAdvice.Text = "CHAPS Advice Indicator"
		'
		'lblCHAPSPayment
		'
		Me.lblCHAPSPayment.BackColor = System.Drawing.SystemColors.Control
		Me.lblCHAPSPayment.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCHAPSPayment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCHAPSPayment.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCHAPSPayment.Location = New System.Drawing.Point(168, 120)
		Me.lblCHAPSPayment.Name = "lblCHAPSPayment"
		Me.lblCHAPSPayment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCHAPSPayment.Size = New System.Drawing.Size(137, 17)
		Me.lblCHAPSPayment.TabIndex = 36
		Me.lblCHAPSPayment.Text = "CHAPS Payment Narrative "
		'
		'lblBeneficiary
		'
		Me.lblBeneficiary.BackColor = System.Drawing.SystemColors.Control
		Me.lblBeneficiary.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBeneficiary.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBeneficiary.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBeneficiary.Location = New System.Drawing.Point(169, 144)
		Me.lblBeneficiary.Name = "lblBeneficiary"
		Me.lblBeneficiary.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBeneficiary.Size = New System.Drawing.Size(128, 17)
		Me.lblBeneficiary.TabIndex = 35
		Me.lblBeneficiary.Text = "Beneficiary Narrative"
		'
		'lblRemitters
		'
		Me.lblRemitters.BackColor = System.Drawing.SystemColors.Control
		Me.lblRemitters.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRemitters.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRemitters.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRemitters.Location = New System.Drawing.Point(169, 168)
		Me.lblRemitters.Name = "lblRemitters"
		Me.lblRemitters.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRemitters.Size = New System.Drawing.Size(105, 17)
		Me.lblRemitters.TabIndex = 34
		Me.lblRemitters.Text = "Remitters Narrative "
		'
		'lblProcessingDate
		'
		Me.lblProcessingDate.BackColor = System.Drawing.SystemColors.Control
		Me.lblProcessingDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProcessingDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProcessingDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblProcessingDate.Location = New System.Drawing.Point(168, 192)
		Me.lblProcessingDate.Name = "lblProcessingDate"
		Me.lblProcessingDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProcessingDate.Size = New System.Drawing.Size(89, 17)
		Me.lblProcessingDate.TabIndex = 33
		Me.lblProcessingDate.Text = "Processing Date"
		Me.lblProcessingDate.Visible = False
		'
		'fraFileLocation
		'
		Me.fraFileLocation.BackColor = System.Drawing.SystemColors.Control
		Me.fraFileLocation.Controls.Add(Me.cmdSearch)
		Me.fraFileLocation.Controls.Add(Me.lblDestination)
		Me.fraFileLocation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraFileLocation.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraFileLocation.Location = New System.Drawing.Point(12, 697)
		Me.fraFileLocation.Name = "fraFileLocation"
		Me.fraFileLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraFileLocation.Size = New System.Drawing.Size(527, 71)
		Me.fraFileLocation.TabIndex = 31
		Me.fraFileLocation.TabStop = False
		Me.fraFileLocation.Text = "Select File Location"
		'
		'cmdSearch
		'
		Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSearch.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSearch.Location = New System.Drawing.Point(485, 24)
		Me.cmdSearch.Name = "cmdSearch"
		Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSearch.Size = New System.Drawing.Size(36, 29)
		Me.cmdSearch.TabIndex = 28
		Me.cmdSearch.Text = "..."
		Me.cmdSearch.UseVisualStyleBackColor = False
		'
		'lblDestination
		'
		Me.lblDestination.BackColor = System.Drawing.SystemColors.Window
		Me.lblDestination.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDestination.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDestination.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDestination.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDestination.Location = New System.Drawing.Point(8, 24)
		Me.lblDestination.Name = "lblDestination"
		Me.lblDestination.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDestination.Size = New System.Drawing.Size(471, 29)
		Me.lblDestination.TabIndex = 27
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(401, 774)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(66, 25)
		Me.cmdOK.TabIndex = 29
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'frmBACS
		'
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoScroll = True
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(543, 811)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.fraTitle)
		Me.Controls.Add(Me.fraFileLocation)
		Me.Controls.Add(Me.cmdOK)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "frmBACS"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "BACS File Format"
		Me.fraTitle.ResumeLayout(False)
		Me.fraTitle.PerformLayout()
		Me.grpPayType.ResumeLayout(False)
		Me.grpPayType.PerformLayout()
		Me.fraPaymentType.ResumeLayout(False)
		Me.fraPaymentType.PerformLayout()
		Me.fraFileLocation.ResumeLayout(False)
		CType(Me.optBACS, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Public WithEvents RadNatWestBankLine As System.Windows.Forms.RadioButton
	Friend WithEvents txtTemplateRef As System.Windows.Forms.TextBox
	Friend WithEvents lblTemplateRef As System.Windows.Forms.Label
	Friend WithEvents fraPaymentType As System.Windows.Forms.GroupBox
	Friend WithEvents optBulk As System.Windows.Forms.RadioButton
	Friend WithEvents optUrgent As System.Windows.Forms.RadioButton
	Friend WithEvents optStandard As System.Windows.Forms.RadioButton
	Public WithEvents RadNab As System.Windows.Forms.RadioButton
	Public WithEvents radBankofScotland As System.Windows.Forms.RadioButton
    Friend WithEvents chkBankofAmerica As System.Windows.Forms.CheckBox
    Public WithEvents radClydesdale As System.Windows.Forms.RadioButton
	Public WithEvents radBacsTel As System.Windows.Forms.RadioButton
    Public WithEvents radNorthernBank As System.Windows.Forms.RadioButton
	Friend WithEvents grpPayType As System.Windows.Forms.GroupBox
	Friend WithEvents radC As System.Windows.Forms.RadioButton
	Friend WithEvents RadF As System.Windows.Forms.RadioButton
	Friend WithEvents radB As System.Windows.Forms.RadioButton
    Public WithEvents radBarclaysInternetBanking As System.Windows.Forms.RadioButton
    Public WithEvents radLloydsCOL As System.Windows.Forms.RadioButton
    Friend WithEvents chkIncludeSUN As System.Windows.Forms.CheckBox
    Public WithEvents optSantanderConnect As System.Windows.Forms.RadioButton
    Public WithEvents optSEB As System.Windows.Forms.RadioButton
    Friend WithEvents txtPaymentReference As System.Windows.Forms.TextBox
    Friend WithEvents lblPaymentReference As System.Windows.Forms.Label
    Public WithEvents optBACSLloydsCommercialBankingOnline As System.Windows.Forms.RadioButton
#End Region
End Class
