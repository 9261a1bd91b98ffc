Partial Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdGeneralMoveNext = New System.Windows.Forms.Button()
        Me.cmdPersonalMoveNext = New System.Windows.Forms.Button()
        Me.cmdTaxMoveNext = New System.Windows.Forms.Button()
        Me.txtTaxCode = New System.Windows.Forms.TextBox()
        Me.cmdPayMethodMoveNext = New System.Windows.Forms.Button()
        Me.cmdPayRateMoveNext = New System.Windows.Forms.Button()
        Me.chkUmbrellaExp = New System.Windows.Forms.CheckBox()
        Me.chkCISDedn = New System.Windows.Forms.CheckBox()
        Me.cboBillingRateCode = New System.Windows.Forms.ComboBox()
        Me.cboCustomerCode = New System.Windows.Forms.ComboBox()
        Me.chkAdditionHolCredits = New System.Windows.Forms.CheckBox()
        Me.chkAdditionHol = New System.Windows.Forms.CheckBox()
        Me.cmdAdditionMoveNext = New System.Windows.Forms.Button()
        Me.chkAdditionNI = New System.Windows.Forms.CheckBox()
        Me.chkAdditionTax = New System.Windows.Forms.CheckBox()
        Me.chkAdditionPension = New System.Windows.Forms.CheckBox()
        Me.chkAdditionGrossUp = New System.Windows.Forms.CheckBox()
        Me.txtAdditionRateHours = New System.Windows.Forms.TextBox()
        Me.cboAdditionDescription = New System.Windows.Forms.ComboBox()
        Me.txtAdditionRateFactor = New System.Windows.Forms.TextBox()
        Me.txtAdditionAmount = New System.Windows.Forms.TextBox()
        Me.chkDeductionHolCredits = New System.Windows.Forms.CheckBox()
        Me.chkDeductionHol = New System.Windows.Forms.CheckBox()
        Me.txtDeductionBalance = New System.Windows.Forms.TextBox()
        Me.cmdDeductionMoveNext = New System.Windows.Forms.Button()
        Me.cboDeductionDescription = New System.Windows.Forms.ComboBox()
        Me.txtDeductionAmount = New System.Windows.Forms.TextBox()
        Me.txtDeductionStartingAmount = New System.Windows.Forms.TextBox()
        Me.chkDeductionNi = New System.Windows.Forms.CheckBox()
        Me.chkDeductionTax = New System.Windows.Forms.CheckBox()
        Me.chkDeductionPension = New System.Windows.Forms.CheckBox()
        Me.chkCAOEARequired = New System.Windows.Forms.CheckBox()
        Me.chkApplyAdminCharge = New System.Windows.Forms.CheckBox()
        Me.cmdAEOMoveNext = New System.Windows.Forms.Button()
        Me.mecAEODateReceived = New System.Windows.Forms.MaskedTextBox()
        Me.cmdPensionMoveNext = New System.Windows.Forms.Button()
        Me._txtPKEmployeePensionFund_0 = New System.Windows.Forms.TextBox()
        Me._txtPKEmployeePensionFund_1 = New System.Windows.Forms.TextBox()
        Me.cmdAEPensionMoveNext = New System.Windows.Forms.Button()
        Me.txtAEPKEmployeePensionFund = New System.Windows.Forms.TextBox()
        Me.cboAddDepartment = New System.Windows.Forms.ComboBox()
        Me.cboGLCodeAddition = New System.Windows.Forms.ComboBox()
        Me.txtIRPRNumber = New System.Windows.Forms.TextBox()
        Me.chkOldPayrollIDUnknown = New System.Windows.Forms.CheckBox()
        Me.txtPrevTaxCode = New System.Windows.Forms.TextBox()
        Me.txtPrevPAYERef = New System.Windows.Forms.TextBox()
        Me.cmdEmployeeBF = New System.Windows.Forms.Button()
        Me.cboStaffNumber = New System.Windows.Forms.ComboBox()
        Me.txtStaffNo = New System.Windows.Forms.TextBox()
        Me.cmdUndo = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdAddNew = New System.Windows.Forms.Button()
        Me.chkSuppressErrors = New System.Windows.Forms.CheckBox()
        Me.tabEmployee = New System.Windows.Forms.TabControl()
        Me._tabEmployee_TabPage0 = New System.Windows.Forms.TabPage()
        Me.fraGeneral = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkCasual = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.mecApprenticeshipEndDate = New System.Windows.Forms.MaskedTextBox()
        Me.chkApprentice = New System.Windows.Forms.CheckBox()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.chkSubcontractor = New System.Windows.Forms.CheckBox()
        Me.fraUserDefinedFlags = New System.Windows.Forms.GroupBox()
        Me.chkUserDefinedFlag1 = New System.Windows.Forms.CheckBox()
        Me.chkUserDefinedFlag2 = New System.Windows.Forms.CheckBox()
        Me.chkUserDefinedFlag3 = New System.Windows.Forms.CheckBox()
        Me.chkUserDefinedFlag4 = New System.Windows.Forms.CheckBox()
        Me.chkUserDefinedFlag5 = New System.Windows.Forms.CheckBox()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.cboLocation = New System.Windows.Forms.ComboBox()
        Me.cboDepartment = New System.Windows.Forms.ComboBox()
        Me.cboDivision = New System.Windows.Forms.ComboBox()
        Me._lblFormLabel_7 = New System.Windows.Forms.Label()
        Me._lblFormLabel_6 = New System.Windows.Forms.Label()
        Me._lblFormLabel_5 = New System.Windows.Forms.Label()
        Me.fraDeptCosting = New System.Windows.Forms.GroupBox()
        Me.txtDeptCosting5 = New System.Windows.Forms.TextBox()
        Me.txtDeptCosting4 = New System.Windows.Forms.TextBox()
        Me.txtDeptCosting3 = New System.Windows.Forms.TextBox()
        Me.txtDeptCosting2 = New System.Windows.Forms.TextBox()
        Me.txtDeptCosting1 = New System.Windows.Forms.TextBox()
        Me.cboDepartmentCosting5 = New System.Windows.Forms.ComboBox()
        Me.cboDepartmentCosting4 = New System.Windows.Forms.ComboBox()
        Me.cboDepartmentCosting3 = New System.Windows.Forms.ComboBox()
        Me.cboDepartmentCosting2 = New System.Windows.Forms.ComboBox()
        Me.cboDepartmentCosting1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSalutation = New System.Windows.Forms.TextBox()
        Me.txtStaffNumber = New System.Windows.Forms.TextBox()
        Me.cboPersonnelDatabaseName = New System.Windows.Forms.ComboBox()
        Me.fraGender = New System.Windows.Forms.GroupBox()
        Me._optGender_0 = New System.Windows.Forms.RadioButton()
        Me._optGender_1 = New System.Windows.Forms.RadioButton()
        Me.cboTitle = New System.Windows.Forms.ComboBox()
        Me.txtSurname = New System.Windows.Forms.TextBox()
        Me.txtForenames = New System.Windows.Forms.TextBox()
        Me._lblFormLabel_94 = New System.Windows.Forms.Label()
        Me._lblFormLabel_0 = New System.Windows.Forms.Label()
        Me.lblPersonnelDatabaseName = New System.Windows.Forms.Label()
        Me._lblFormLabel_2 = New System.Windows.Forms.Label()
        Me._lblFormLabel_3 = New System.Windows.Forms.Label()
        Me._lblFormLabel_4 = New System.Windows.Forms.Label()
        Me._tabEmployee_TabPage1 = New System.Windows.Forms.TabPage()
        Me.fraPersonal = New System.Windows.Forms.Panel()
        Me.btnEmailEmployeePassword = New System.Windows.Forms.Button()
        Me.lblAge = New System.Windows.Forms.Label()
        Me.txtPassportNo = New System.Windows.Forms.TextBox()
        Me.txtForiegnCountry = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSecondPhoneNumber = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.mecTUPE = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdEfileP451 = New System.Windows.Forms.Button()
        Me.txtEmailPassword = New System.Windows.Forms.TextBox()
        Me.txtRetypePassword = New System.Windows.Forms.TextBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.txtHolidayGPPer = New System.Windows.Forms.TextBox()
        Me.txtHolPayCredits = New System.Windows.Forms.TextBox()
        Me.txtHolPayCreditsTD = New System.Windows.Forms.TextBox()
        Me.lblHolPayCreditsTD = New System.Windows.Forms.Label()
        Me.lblHolPayCredits = New System.Windows.Forms.Label()
        Me.lblHolidayGPPer = New System.Windows.Forms.Label()
        Me.chkHolidayCredits = New System.Windows.Forms.CheckBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.chkHolidayHours = New System.Windows.Forms.CheckBox()
        Me.txtHolidayTaken = New System.Windows.Forms.TextBox()
        Me.txtHolidayAllowance = New System.Windows.Forms.TextBox()
        Me._lblFormLabel_17 = New System.Windows.Forms.Label()
        Me._lblFormLabel_16 = New System.Windows.Forms.Label()
        Me.mecDateLeft = New System.Windows.Forms.MaskedTextBox()
        Me.mecDateJoined = New System.Windows.Forms.MaskedTextBox()
        Me.mecDOB = New System.Windows.Forms.MaskedTextBox()
        Me.txtEmployeeHomePhoneNumber = New System.Windows.Forms.TextBox()
        Me._txtEmployeeAddress_0 = New System.Windows.Forms.TextBox()
        Me._txtEmployeeAddress_1 = New System.Windows.Forms.TextBox()
        Me._txtEmployeeAddress_2 = New System.Windows.Forms.TextBox()
        Me._txtEmployeeAddress_3 = New System.Windows.Forms.TextBox()
        Me.txtEmployeePostCode = New System.Windows.Forms.TextBox()
        Me.fraDirector = New System.Windows.Forms.GroupBox()
        Me.chkApplyDirectorNI = New System.Windows.Forms.CheckBox()
        Me.mecDirectorStartDate = New System.Windows.Forms.MaskedTextBox()
        Me.chkDirector = New System.Windows.Forms.CheckBox()
        Me._lblFormLabel_10 = New System.Windows.Forms.Label()
        Me.txtEmployeeEMailAddress = New System.Windows.Forms.TextBox()
        Me.cboPayrollStatus = New System.Windows.Forms.ComboBox()
        Me.fraMaritalStatus = New System.Windows.Forms.GroupBox()
        Me._optMaritalStatus_0 = New System.Windows.Forms.RadioButton()
        Me._optMaritalStatus_1 = New System.Windows.Forms.RadioButton()
        Me._optMaritalStatus_2 = New System.Windows.Forms.RadioButton()
        Me._optMaritalStatus_3 = New System.Windows.Forms.RadioButton()
        Me._lblFormLabel_32 = New System.Windows.Forms.Label()
        Me._lblFormLabel_77 = New System.Windows.Forms.Label()
        Me._lblFormLabel_95 = New System.Windows.Forms.Label()
        Me._lblFormLabel_8 = New System.Windows.Forms.Label()
        Me._lblFormLabel_9 = New System.Windows.Forms.Label()
        Me._lblFormLabel_11 = New System.Windows.Forms.Label()
        Me._lblFormLabel_12 = New System.Windows.Forms.Label()
        Me._lblFormLabel_13 = New System.Windows.Forms.Label()
        Me._lblFormLabel_14 = New System.Windows.Forms.Label()
        Me._lblFormLabel_15 = New System.Windows.Forms.Label()
        Me._tabEmployee_TabPage2 = New System.Windows.Forms.TabPage()
        Me.fraTaxandNI = New System.Windows.Forms.Panel()
        Me.lblPayrollIDUnknown2 = New System.Windows.Forms.Label()
        Me.lblPayrollIDUnknown1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmdSubmitNVR = New System.Windows.Forms.Button()
        Me.fraPreviousEmployment = New System.Windows.Forms.GroupBox()
        Me.chkNoPayUntilApril = New System.Windows.Forms.CheckBox()
        Me.txtP11Tax = New System.Windows.Forms.TextBox()
        Me.chkP6Details = New System.Windows.Forms.CheckBox()
        Me.cboLastPayPeriod = New System.Windows.Forms.ComboBox()
        Me.cboDummy = New System.Windows.Forms.ComboBox()
        Me.txtP45GrossPay = New System.Windows.Forms.TextBox()
        Me.txtP45TaxPaid = New System.Windows.Forms.TextBox()
        Me.cmdP45Check = New System.Windows.Forms.Button()
        Me.chkWM1 = New System.Windows.Forms.CheckBox()
        Me.chkPrevSLoan = New System.Windows.Forms.CheckBox()
        Me.cboTaxDistrict = New System.Windows.Forms.ComboBox()
        Me.cmdTaxDistrict = New System.Windows.Forms.Button()
        Me.cmdefileP453 = New System.Windows.Forms.Button()
        Me.cmdefileP46 = New System.Windows.Forms.Button()
        Me.cboWeeklyMonthly = New System.Windows.Forms.ComboBox()
        Me.mecPrevLeaveDate = New System.Windows.Forms.MaskedTextBox()
        Me._lblFormLabel_19 = New System.Windows.Forms.Label()
        Me._lblFormLabel_55 = New System.Windows.Forms.Label()
        Me._lblFormLabel_56 = New System.Windows.Forms.Label()
        Me._lblFormLabel_57 = New System.Windows.Forms.Label()
        Me._lblFormLabel_58 = New System.Windows.Forms.Label()
        Me.txtNewTaxCode = New System.Windows.Forms.TextBox()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me._optNewTaxBasis_0 = New System.Windows.Forms.RadioButton()
        Me._optNewTaxBasis_1 = New System.Windows.Forms.RadioButton()
        Me.fra1 = New System.Windows.Forms.GroupBox()
        Me.mecP453Received = New System.Windows.Forms.MaskedTextBox()
        Me.mecP46Received = New System.Windows.Forms.MaskedTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.fraTaxBasis = New System.Windows.Forms.GroupBox()
        Me._optTaxBasis_0 = New System.Windows.Forms.RadioButton()
        Me._optTaxBasis_1 = New System.Windows.Forms.RadioButton()
        Me.cboNICodeLetter = New System.Windows.Forms.ComboBox()
        Me.txtNINumber = New System.Windows.Forms.TextBox()
        Me.mecTaxCodeEffectiveDate = New System.Windows.Forms.MaskedTextBox()
        Me._lblFormLabel_82 = New System.Windows.Forms.Label()
        Me._lblFormLabel_81 = New System.Windows.Forms.Label()
        Me._lblNIMessage_2 = New System.Windows.Forms.Label()
        Me._lblNIMessage_1 = New System.Windows.Forms.Label()
        Me._lblNIMessage_0 = New System.Windows.Forms.Label()
        Me._lblFormLabel_18 = New System.Windows.Forms.Label()
        Me._lblFormLabel_21 = New System.Windows.Forms.Label()
        Me._lblFormLabel_22 = New System.Windows.Forms.Label()
        Me.lblLastProcessedAtTaxPeriod = New System.Windows.Forms.Label()
        Me.lblLastTaxedAtTaxPeriod = New System.Windows.Forms.Label()
        Me._tabEmployee_TabPage3 = New System.Windows.Forms.TabPage()
        Me.fraPayMethod = New System.Windows.Forms.Panel()
        Me._optPaymentType_1 = New System.Windows.Forms.RadioButton()
        Me._optPaymentType_0 = New System.Windows.Forms.RadioButton()
        Me.cmdAddBank = New System.Windows.Forms.Button()
        Me.cboBankSortCode = New System.Windows.Forms.ComboBox()
        Me.cboPayMethod = New System.Windows.Forms.ComboBox()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.txtAccountName = New System.Windows.Forms.TextBox()
        Me.txtBSocRoleNumber = New System.Windows.Forms.TextBox()
        Me.txtAutopayNumber = New System.Windows.Forms.TextBox()
        Me._lblFormLabel_75 = New System.Windows.Forms.Label()
        Me.lblBankBranch = New System.Windows.Forms.Label()
        Me.lblBankName = New System.Windows.Forms.Label()
        Me._lblFormLabel_23 = New System.Windows.Forms.Label()
        Me._lblFormLabel_24 = New System.Windows.Forms.Label()
        Me._lblFormLabel_25 = New System.Windows.Forms.Label()
        Me._lblFormLabel_26 = New System.Windows.Forms.Label()
        Me._lblFormLabel_27 = New System.Windows.Forms.Label()
        Me._lblFormLabel_28 = New System.Windows.Forms.Label()
        Me._lblFormLabel_29 = New System.Windows.Forms.Label()
        Me._lblFormLabel_30 = New System.Windows.Forms.Label()
        Me._tabEmployee_TabPage4 = New System.Windows.Forms.TabPage()
        Me.fraPayRates = New System.Windows.Forms.Panel()
        Me.chkImpracticalToReportWork = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.opt24to29 = New System.Windows.Forms.RadioButton()
        Me.optOther = New System.Windows.Forms.RadioButton()
        Me.opt30More = New System.Windows.Forms.RadioButton()
        Me.opt16to23 = New System.Windows.Forms.RadioButton()
        Me.opt16 = New System.Windows.Forms.RadioButton()
        Me.chkIrregularPayments = New System.Windows.Forms.CheckBox()
        Me.cmdSaveRate = New System.Windows.Forms.Button()
        Me.cmdUndoRate = New System.Windows.Forms.Button()
        Me.cmdDeleteRate = New System.Windows.Forms.Button()
        Me.cmdAddRate = New System.Windows.Forms.Button()
        Me.cmdProRata = New System.Windows.Forms.Button()
        Me.fraPayRate = New System.Windows.Forms.GroupBox()
        Me.cboEffectiveDate = New System.Windows.Forms.ComboBox()
        Me.txtPayRate = New System.Windows.Forms.TextBox()
        Me.txtRatePerHour = New System.Windows.Forms.TextBox()
        Me.txtStandardHours = New System.Windows.Forms.TextBox()
        Me.chkSalaried = New System.Windows.Forms.CheckBox()
        Me.cboCalculationType = New System.Windows.Forms.ComboBox()
        Me.cboPayFrequency = New System.Windows.Forms.ComboBox()
        Me.lvwPayHistory = New System.Windows.Forms.ListView()
        Me.ilsIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.mecEffectiveDate = New System.Windows.Forms.MaskedTextBox()
        Me._lblFormLabel_20 = New System.Windows.Forms.Label()
        Me.lblStandardHours = New System.Windows.Forms.Label()
        Me.lblPayRatePeriod = New System.Windows.Forms.Label()
        Me._lblFormLabel_88 = New System.Windows.Forms.Label()
        Me._lblFormLabel_87 = New System.Windows.Forms.Label()
        Me._lblFormLabel_86 = New System.Windows.Forms.Label()
        Me._lblFormLabel_84 = New System.Windows.Forms.Label()
        Me._lblFormLabel_54 = New System.Windows.Forms.Label()
        Me._lblFormLabel_53 = New System.Windows.Forms.Label()
        Me._lblFormLabel_31 = New System.Windows.Forms.Label()
        Me.Frame9 = New System.Windows.Forms.GroupBox()
        Me.grpPlanType = New System.Windows.Forms.GroupBox()
        Me.optPlanType2 = New System.Windows.Forms.RadioButton()
        Me.optPlanType1 = New System.Windows.Forms.RadioButton()
        Me.chkStudentLoanDeduction = New System.Windows.Forms.CheckBox()
        Me.mecStudentLoanStartDate = New System.Windows.Forms.MaskedTextBox()
        Me.mecSLoanStopDate = New System.Windows.Forms.MaskedTextBox()
        Me._lblFormLabel_83 = New System.Windows.Forms.Label()
        Me.lblStudentLoanStartDate = New System.Windows.Forms.Label()
        Me.fraSSP = New System.Windows.Forms.GroupBox()
        Me.mecLongTermSick = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._chkQualifyingDays_6 = New System.Windows.Forms.CheckBox()
        Me._chkQualifyingDays_5 = New System.Windows.Forms.CheckBox()
        Me._chkQualifyingDays_4 = New System.Windows.Forms.CheckBox()
        Me._chkQualifyingDays_3 = New System.Windows.Forms.CheckBox()
        Me._chkQualifyingDays_2 = New System.Windows.Forms.CheckBox()
        Me._chkQualifyingDays_1 = New System.Windows.Forms.CheckBox()
        Me._chkQualifyingDays_0 = New System.Windows.Forms.CheckBox()
        Me.chkAllowed = New System.Windows.Forms.CheckBox()
        Me.txtBFSSPWeeksPaid = New System.Windows.Forms.TextBox()
        Me.mecSSPStartDate = New System.Windows.Forms.MaskedTextBox()
        Me.mecBFLastPIWEndDate = New System.Windows.Forms.MaskedTextBox()
        Me._lblFormLabel_116 = New System.Windows.Forms.Label()
        Me._lblFormLabel_115 = New System.Windows.Forms.Label()
        Me._lblFormLabel_114 = New System.Windows.Forms.Label()
        Me._lblFormLabel_105 = New System.Windows.Forms.Label()
        Me._lblFormLabel_104 = New System.Windows.Forms.Label()
        Me._lblFormLabel_103 = New System.Windows.Forms.Label()
        Me._lblFormLabel_92 = New System.Windows.Forms.Label()
        Me._lblFormLabel_85 = New System.Windows.Forms.Label()
        Me._lblFormLabel_36 = New System.Windows.Forms.Label()
        Me._lblFormLabel_37 = New System.Windows.Forms.Label()
        Me._lblFormLabel_74 = New System.Windows.Forms.Label()
        Me.txtStartPayWM = New System.Windows.Forms.TextBox()
        Me.lblStartPayWeekMonth = New System.Windows.Forms.Label()
        Me._tabEmployee_TabPage5 = New System.Windows.Forms.TabPage()
        Me.fraAddition = New System.Windows.Forms.Panel()
        Me.lblAddGLCode = New System.Windows.Forms.Label()
        Me.lblDeptCosting = New System.Windows.Forms.Label()
        Me.chkVar = New System.Windows.Forms.CheckBox()
        Me.txtPayandBillRef = New System.Windows.Forms.TextBox()
        Me.cmdUndoAddition = New System.Windows.Forms.Button()
        Me.cmdSaveAddition = New System.Windows.Forms.Button()
        Me.cmdDeleteAddition = New System.Windows.Forms.Button()
        Me.cmdAddNewAddition = New System.Windows.Forms.Button()
        Me.lvwAddition = New System.Windows.Forms.ListView()
        Me.lblUmbrellaExpenses = New System.Windows.Forms.Label()
        Me._lblPayandBill_2 = New System.Windows.Forms.Label()
        Me._lblFormLabel_93 = New System.Windows.Forms.Label()
        Me._lblFormLabel_90 = New System.Windows.Forms.Label()
        Me._lblFormLabel_89 = New System.Windows.Forms.Label()
        Me._lblPayandBill_1 = New System.Windows.Forms.Label()
        Me._lblPayandBill_0 = New System.Windows.Forms.Label()
        Me._lblFormLabel_111 = New System.Windows.Forms.Label()
        Me._lblFormLabel_109 = New System.Windows.Forms.Label()
        Me._lblFormLabel_106 = New System.Windows.Forms.Label()
        Me._lblFormLabel_38 = New System.Windows.Forms.Label()
        Me._lblFormLabel_39 = New System.Windows.Forms.Label()
        Me._lblFormLabel_40 = New System.Windows.Forms.Label()
        Me._lblFormLabel_41 = New System.Windows.Forms.Label()
        Me._lblFormLabel_42 = New System.Windows.Forms.Label()
        Me._lblFormLabel_43 = New System.Windows.Forms.Label()
        Me._lblFormLabel_44 = New System.Windows.Forms.Label()
        Me._lblFormLabel_45 = New System.Windows.Forms.Label()
        Me._tabEmployee_TabPage6 = New System.Windows.Forms.TabPage()
        Me.fraDeduction = New System.Windows.Forms.Panel()
        Me.cmdBankDetails = New System.Windows.Forms.Button()
        Me.cmdUndoDeduction = New System.Windows.Forms.Button()
        Me.cmdSaveDeduction = New System.Windows.Forms.Button()
        Me.cmdDeleteDeduction = New System.Windows.Forms.Button()
        Me.cmdAddNewDeduction = New System.Windows.Forms.Button()
        Me.lvwDeduction = New System.Windows.Forms.ListView()
        Me.mecStartDate = New System.Windows.Forms.MaskedTextBox()
        Me._lblFormLabel_113 = New System.Windows.Forms.Label()
        Me._lblFormLabel_112 = New System.Windows.Forms.Label()
        Me._lblFormLabel_1 = New System.Windows.Forms.Label()
        Me._lblFormLabel_46 = New System.Windows.Forms.Label()
        Me._lblFormLabel_47 = New System.Windows.Forms.Label()
        Me._lblFormLabel_48 = New System.Windows.Forms.Label()
        Me._lblFormLabel_50 = New System.Windows.Forms.Label()
        Me._lblFormLabel_51 = New System.Windows.Forms.Label()
        Me._lblFormLabel_52 = New System.Windows.Forms.Label()
        Me._lblFormLabel_49 = New System.Windows.Forms.Label()
        Me._tabEmployee_TabPage7 = New System.Windows.Forms.TabPage()
        Me._lblFormLabel_100 = New System.Windows.Forms.Label()
        Me._lblFormLabel_101 = New System.Windows.Forms.Label()
        Me.fraAEO = New System.Windows.Forms.Panel()
        Me.lblPer = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkPaymentFinished = New System.Windows.Forms.CheckBox()
        Me.txtAOEIssuingBodyReference = New System.Windows.Forms.TextBox()
        Me.txtReference = New System.Windows.Forms.TextBox()
        Me.txtProtectedEarnings = New System.Windows.Forms.TextBox()
        Me.txtAEOStartingAmount = New System.Windows.Forms.TextBox()
        Me.txtAEOAmount = New System.Windows.Forms.TextBox()
        Me.cboOrderType = New System.Windows.Forms.ComboBox()
        Me.cmdAddNewAEO = New System.Windows.Forms.Button()
        Me.cmdDeleteAEO = New System.Windows.Forms.Button()
        Me.cmdSaveAEO = New System.Windows.Forms.Button()
        Me.cmdUndoAEO = New System.Windows.Forms.Button()
        Me.txtAEOBalance = New System.Windows.Forms.TextBox()
        Me.lvwAEO = New System.Windows.Forms.ListView()
        Me.mecDateofIssue = New System.Windows.Forms.MaskedTextBox()
        Me.mecAEOStartDate = New System.Windows.Forms.MaskedTextBox()
        Me.mecFinishDate = New System.Windows.Forms.MaskedTextBox()
        Me.Line1 = New System.Windows.Forms.Label()
        Me._lblFormLabel_110 = New System.Windows.Forms.Label()
        Me.lblProtectedEarings = New System.Windows.Forms.Label()
        Me._lblFormLabel_76 = New System.Windows.Forms.Label()
        Me._lblFormLabel_91 = New System.Windows.Forms.Label()
        Me.lblAEOReference = New System.Windows.Forms.Label()
        Me._lblFormLabel_79 = New System.Windows.Forms.Label()
        Me._lblFormLabel_108 = New System.Windows.Forms.Label()
        Me._lblFormLabel_107 = New System.Windows.Forms.Label()
        Me.lblDailyAmount = New System.Windows.Forms.Label()
        Me._lblFormLabel_102 = New System.Windows.Forms.Label()
        Me._lblFormLabel_99 = New System.Windows.Forms.Label()
        Me._lblFormLabel_34 = New System.Windows.Forms.Label()
        Me._lblFormLabel_98 = New System.Windows.Forms.Label()
        Me._lblFormLabel_97 = New System.Windows.Forms.Label()
        Me._lblFormLabel_96 = New System.Windows.Forms.Label()
        Me._lblFormLabel_59 = New System.Windows.Forms.Label()
        Me._lblFormLabel_35 = New System.Windows.Forms.Label()
        Me._lblFormLabel_62 = New System.Windows.Forms.Label()
        Me._lblFormLabel_61 = New System.Windows.Forms.Label()
        Me._lblFormLabel_60 = New System.Windows.Forms.Label()
        Me._lblFormLabel_33 = New System.Windows.Forms.Label()
        Me._tabEmployee_TabPage8 = New System.Windows.Forms.TabPage()
        Me.fraPension = New System.Windows.Forms.Panel()
        Me.cmdSavePension = New System.Windows.Forms.Button()
        Me.cmdUndoPension = New System.Windows.Forms.Button()
        Me.fraAdditionalPensioonFund = New System.Windows.Forms.GroupBox()
        Me._cboFundName_1 = New System.Windows.Forms.ComboBox()
        Me._txtSchemeReference_1 = New System.Windows.Forms.TextBox()
        Me._cboSchemeType_1 = New System.Windows.Forms.ComboBox()
        Me._chkEmployeePercentage_1 = New System.Windows.Forms.CheckBox()
        Me._txtEmployeeValue_1 = New System.Windows.Forms.TextBox()
        Me._chkEmployerPercentage_1 = New System.Windows.Forms.CheckBox()
        Me._txtEmployerValue_1 = New System.Windows.Forms.TextBox()
        Me._lblFormLabel_68 = New System.Windows.Forms.Label()
        Me._lblFormLabel_69 = New System.Windows.Forms.Label()
        Me._lblFormLabel_70 = New System.Windows.Forms.Label()
        Me._lblFormLabel_71 = New System.Windows.Forms.Label()
        Me._lblFormLabel_72 = New System.Windows.Forms.Label()
        Me.fraMainPensionFund = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.mecOCPensionEndDate = New System.Windows.Forms.MaskedTextBox()
        Me._cboFundName_0 = New System.Windows.Forms.ComboBox()
        Me._txtSchemeReference_0 = New System.Windows.Forms.TextBox()
        Me._cboSchemeType_0 = New System.Windows.Forms.ComboBox()
        Me._chkEmployeePercentage_0 = New System.Windows.Forms.CheckBox()
        Me._txtEmployeeValue_0 = New System.Windows.Forms.TextBox()
        Me._chkEmployerPercentage_0 = New System.Windows.Forms.CheckBox()
        Me._txtEmployerValue_0 = New System.Windows.Forms.TextBox()
        Me._lblFormLabel_63 = New System.Windows.Forms.Label()
        Me._lblFormLabel_64 = New System.Windows.Forms.Label()
        Me._lblFormLabel_65 = New System.Windows.Forms.Label()
        Me._lblFormLabel_66 = New System.Windows.Forms.Label()
        Me._lblFormLabel_67 = New System.Windows.Forms.Label()
        Me.chkAdditionalPayments = New System.Windows.Forms.CheckBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.fraAEPension = New System.Windows.Forms.Panel()
        Me.fraAEAlreadyPaid = New System.Windows.Forms.GroupBox()
        Me.txtAlreadyPaidAVCPension = New System.Windows.Forms.TextBox()
        Me.txtAlreadyPaidERPension = New System.Windows.Forms.TextBox()
        Me.txtAlreadyPaidEEPension = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.grpSalaryExchange = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtNICReinvestment = New System.Windows.Forms.TextBox()
        Me.chkSalaryExchange = New System.Windows.Forms.CheckBox()
        Me.lblAEInfo = New System.Windows.Forms.Label()
        Me.chkExludedFromAE = New System.Windows.Forms.CheckBox()
        Me.fraAEBF = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.mecBFAlreadyPayingIntoQualifyingScheme = New System.Windows.Forms.MaskedTextBox()
        Me.mecBFAlreadyPayingIntoAEScheme = New System.Windows.Forms.MaskedTextBox()
        Me.mecPostponementDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkAlreadyInQualifyingScheme = New System.Windows.Forms.CheckBox()
        Me.chkActiveAEPension = New System.Windows.Forms.CheckBox()
        Me.mecDateEmpCeasedContribs = New System.Windows.Forms.MaskedTextBox()
        Me.mecDateEmpLastOptedOut = New System.Windows.Forms.MaskedTextBox()
        Me.fraAutoEnrolment = New System.Windows.Forms.GroupBox()
        Me.txtNoPostponement = New System.Windows.Forms.TextBox()
        Me.dtpPostponement = New System.Windows.Forms.DateTimePicker()
        Me.chkNoPostponement = New System.Windows.Forms.CheckBox()
        Me.cboPostponementDate = New System.Windows.Forms.ComboBox()
        Me.lblPostponmentEnd = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.mecContractualEnrolment = New System.Windows.Forms.MaskedTextBox()
        Me.chkDBTransitionalPeriod = New System.Windows.Forms.CheckBox()
        Me.txtOptOutRef = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.mecPensionEndDate = New System.Windows.Forms.MaskedTextBox()
        Me.mecOptOut = New System.Windows.Forms.MaskedTextBox()
        Me.mecOptInReceived = New System.Windows.Forms.MaskedTextBox()
        Me.cmdSaveAEPension = New System.Windows.Forms.Button()
        Me.cmdUndoAEPension = New System.Windows.Forms.Button()
        Me.fraAEPensionFund = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cboPaymentSource = New System.Windows.Forms.ComboBox()
        Me.txtEmployeeAVCValue = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cboAEGroup = New System.Windows.Forms.ComboBox()
        Me.chkEeAVCPercentage = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblPensionNote = New System.Windows.Forms.Label()
        Me.cboAEFundName = New System.Windows.Forms.ComboBox()
        Me.txtAESchemeReference = New System.Windows.Forms.TextBox()
        Me.chkAEEmployeePercentage = New System.Windows.Forms.CheckBox()
        Me.txtAEEmployeeValue = New System.Windows.Forms.TextBox()
        Me.chkAEEmployerPercentage = New System.Windows.Forms.CheckBox()
        Me.txtAEEmployerValue = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me._tabEmployee_TabPage9 = New System.Windows.Forms.TabPage()
        Me.fraNotes = New System.Windows.Forms.Panel()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.tabBenefitsInKind = New System.Windows.Forms.TabPage()
        Me.fraBenefitInKind = New System.Windows.Forms.GroupBox()
        Me.btnDeleteBenefitInKind = New System.Windows.Forms.Button()
        Me.lvwBenefitInKind = New System.Windows.Forms.ListView()
        Me.btnEditBenefitInKind = New System.Windows.Forms.Button()
        Me.btnAddBenefitInKind = New System.Windows.Forms.Button()
        Me.cboEmployee = New System.Windows.Forms.ComboBox()
        Me.txtEmployee = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblEmployee = New System.Windows.Forms.Label()
        Me.cboFundName = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cboSchemeType = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.chkEmployeePercentage = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.chkEmployerPercentage = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.chkQualifyingDays = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblNIMessage = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblPayandBill = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.optGender = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optMaritalStatus = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optNewTaxBasis = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optPaymentType = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optTaxBasis = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.txtEmployeeAddress = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtEmployeeValue = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtEmployerValue = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtPKEmployeePensionFund = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtSchemeReference = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Cachedrptcoinanalysisbystaffno1 = New Cachedrptcoinanalysisbystaffno()
        Me.Cachedrptcompanytotalslocation1 = New Cachedrptcompanytotalslocation()
        Me.tabEmployee.SuspendLayout()
        Me._tabEmployee_TabPage0.SuspendLayout()
        Me.fraGeneral.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.fraUserDefinedFlags.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.fraDeptCosting.SuspendLayout()
        Me.fraGender.SuspendLayout()
        Me._tabEmployee_TabPage1.SuspendLayout()
        Me.fraPersonal.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.fraDirector.SuspendLayout()
        Me.fraMaritalStatus.SuspendLayout()
        Me._tabEmployee_TabPage2.SuspendLayout()
        Me.fraTaxandNI.SuspendLayout()
        Me.fraPreviousEmployment.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.fra1.SuspendLayout()
        Me.fraTaxBasis.SuspendLayout()
        Me._tabEmployee_TabPage3.SuspendLayout()
        Me.fraPayMethod.SuspendLayout()
        Me._tabEmployee_TabPage4.SuspendLayout()
        Me.fraPayRates.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.fraPayRate.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.grpPlanType.SuspendLayout()
        Me.fraSSP.SuspendLayout()
        Me._tabEmployee_TabPage5.SuspendLayout()
        Me.fraAddition.SuspendLayout()
        Me._tabEmployee_TabPage6.SuspendLayout()
        Me.fraDeduction.SuspendLayout()
        Me._tabEmployee_TabPage7.SuspendLayout()
        Me.fraAEO.SuspendLayout()
        Me._tabEmployee_TabPage8.SuspendLayout()
        Me.fraPension.SuspendLayout()
        Me.fraAdditionalPensioonFund.SuspendLayout()
        Me.fraMainPensionFund.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.fraAEPension.SuspendLayout()
        Me.fraAEAlreadyPaid.SuspendLayout()
        Me.grpSalaryExchange.SuspendLayout()
        Me.fraAEBF.SuspendLayout()
        Me.fraAutoEnrolment.SuspendLayout()
        Me.fraAEPensionFund.SuspendLayout()
        Me._tabEmployee_TabPage9.SuspendLayout()
        Me.fraNotes.SuspendLayout()
        Me.tabBenefitsInKind.SuspendLayout()
        Me.fraBenefitInKind.SuspendLayout()
        CType(Me.cboFundName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSchemeType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEmployeePercentage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEmployerPercentage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkQualifyingDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNIMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPayandBill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optGender, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optMaritalStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optNewTaxBasis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optPaymentType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optTaxBasis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmployeeAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmployeeValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmployerValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPKEmployeePensionFund, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSchemeReference, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdGeneralMoveNext
        '
        Me.cmdGeneralMoveNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGeneralMoveNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGeneralMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGeneralMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGeneralMoveNext.Location = New System.Drawing.Point(717, 330)
        Me.cmdGeneralMoveNext.Name = "cmdGeneralMoveNext"
        Me.cmdGeneralMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGeneralMoveNext.Size = New System.Drawing.Size(26, 23)
        Me.cmdGeneralMoveNext.TabIndex = 380
        Me.cmdGeneralMoveNext.Text = ">"
        Me.ToolTip1.SetToolTip(Me.cmdGeneralMoveNext, "Move to Next Tab")
        Me.cmdGeneralMoveNext.UseVisualStyleBackColor = False
        '
        'cmdPersonalMoveNext
        '
        Me.cmdPersonalMoveNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPersonalMoveNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPersonalMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPersonalMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPersonalMoveNext.Location = New System.Drawing.Point(728, 341)
        Me.cmdPersonalMoveNext.Name = "cmdPersonalMoveNext"
        Me.cmdPersonalMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPersonalMoveNext.Size = New System.Drawing.Size(26, 23)
        Me.cmdPersonalMoveNext.TabIndex = 740
        Me.cmdPersonalMoveNext.Text = ">"
        Me.ToolTip1.SetToolTip(Me.cmdPersonalMoveNext, "Move to Next Tab")
        Me.cmdPersonalMoveNext.UseVisualStyleBackColor = False
        '
        'cmdTaxMoveNext
        '
        Me.cmdTaxMoveNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTaxMoveNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTaxMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTaxMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTaxMoveNext.Location = New System.Drawing.Point(721, 326)
        Me.cmdTaxMoveNext.Name = "cmdTaxMoveNext"
        Me.cmdTaxMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTaxMoveNext.Size = New System.Drawing.Size(26, 23)
        Me.cmdTaxMoveNext.TabIndex = 1100
        Me.cmdTaxMoveNext.Text = ">"
        Me.ToolTip1.SetToolTip(Me.cmdTaxMoveNext, "Move to Next Tab")
        Me.cmdTaxMoveNext.UseVisualStyleBackColor = False
        '
        'txtTaxCode
        '
        Me.txtTaxCode.AcceptsReturn = True
        Me.txtTaxCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaxCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaxCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaxCode.Location = New System.Drawing.Point(112, 16)
        Me.txtTaxCode.MaxLength = 7
        Me.txtTaxCode.Name = "txtTaxCode"
        Me.txtTaxCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaxCode.Size = New System.Drawing.Size(80, 20)
        Me.txtTaxCode.TabIndex = 760
        Me.txtTaxCode.Tag = "CurTaxCode|2"
        Me.ToolTip1.SetToolTip(Me.txtTaxCode, "Press F2 to insert Emergency Tax Code for the current tax year")
        '
        'cmdPayMethodMoveNext
        '
        Me.cmdPayMethodMoveNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPayMethodMoveNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPayMethodMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPayMethodMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPayMethodMoveNext.Location = New System.Drawing.Point(718, 326)
        Me.cmdPayMethodMoveNext.Name = "cmdPayMethodMoveNext"
        Me.cmdPayMethodMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPayMethodMoveNext.Size = New System.Drawing.Size(26, 23)
        Me.cmdPayMethodMoveNext.TabIndex = 1230
        Me.cmdPayMethodMoveNext.Text = ">"
        Me.ToolTip1.SetToolTip(Me.cmdPayMethodMoveNext, "Move to Next Tab")
        Me.cmdPayMethodMoveNext.UseVisualStyleBackColor = False
        '
        'cmdPayRateMoveNext
        '
        Me.cmdPayRateMoveNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPayRateMoveNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPayRateMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPayRateMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPayRateMoveNext.Location = New System.Drawing.Point(719, 350)
        Me.cmdPayRateMoveNext.Name = "cmdPayRateMoveNext"
        Me.cmdPayRateMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPayRateMoveNext.Size = New System.Drawing.Size(26, 23)
        Me.cmdPayRateMoveNext.TabIndex = 1550
        Me.cmdPayRateMoveNext.Text = ">"
        Me.ToolTip1.SetToolTip(Me.cmdPayRateMoveNext, "Move to Next Tab")
        Me.cmdPayRateMoveNext.UseVisualStyleBackColor = False
        '
        'chkUmbrellaExp
        '
        Me.chkUmbrellaExp.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.chkUmbrellaExp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUmbrellaExp.Enabled = False
        Me.chkUmbrellaExp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUmbrellaExp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUmbrellaExp.Location = New System.Drawing.Point(328, 248)
        Me.chkUmbrellaExp.Name = "chkUmbrellaExp"
        Me.chkUmbrellaExp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUmbrellaExp.Size = New System.Drawing.Size(14, 13)
        Me.chkUmbrellaExp.TabIndex = 1650
        Me.ToolTip1.SetToolTip(Me.chkUmbrellaExp, "CIS Material")
        Me.chkUmbrellaExp.UseVisualStyleBackColor = False
        '
        'chkCISDedn
        '
        Me.chkCISDedn.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.chkCISDedn.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCISDedn.Enabled = False
        Me.chkCISDedn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCISDedn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCISDedn.Location = New System.Drawing.Point(328, 234)
        Me.chkCISDedn.Name = "chkCISDedn"
        Me.chkCISDedn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCISDedn.Size = New System.Drawing.Size(14, 13)
        Me.chkCISDedn.TabIndex = 1640
        Me.ToolTip1.SetToolTip(Me.chkCISDedn, "CIS Material")
        Me.chkCISDedn.UseVisualStyleBackColor = False
        '
        'cboBillingRateCode
        '
        Me.cboBillingRateCode.BackColor = System.Drawing.SystemColors.Window
        Me.cboBillingRateCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBillingRateCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBillingRateCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBillingRateCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBillingRateCode.Location = New System.Drawing.Point(696, 230)
        Me.cboBillingRateCode.Name = "cboBillingRateCode"
        Me.cboBillingRateCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBillingRateCode.Size = New System.Drawing.Size(56, 21)
        Me.cboBillingRateCode.TabIndex = 1700
        Me.ToolTip1.SetToolTip(Me.cboBillingRateCode, "Billing Rate")
        '
        'cboCustomerCode
        '
        Me.cboCustomerCode.BackColor = System.Drawing.SystemColors.Window
        Me.cboCustomerCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCustomerCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCustomerCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCustomerCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCustomerCode.Location = New System.Drawing.Point(640, 230)
        Me.cboCustomerCode.Name = "cboCustomerCode"
        Me.cboCustomerCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCustomerCode.Size = New System.Drawing.Size(56, 21)
        Me.cboCustomerCode.TabIndex = 1690
        Me.ToolTip1.SetToolTip(Me.cboCustomerCode, "Customer Code")
        '
        'chkAdditionHolCredits
        '
        Me.chkAdditionHolCredits.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.chkAdditionHolCredits.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAdditionHolCredits.Enabled = False
        Me.chkAdditionHolCredits.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdditionHolCredits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAdditionHolCredits.Location = New System.Drawing.Point(304, 234)
        Me.chkAdditionHolCredits.Name = "chkAdditionHolCredits"
        Me.chkAdditionHolCredits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAdditionHolCredits.Size = New System.Drawing.Size(14, 13)
        Me.chkAdditionHolCredits.TabIndex = 1630
        Me.ToolTip1.SetToolTip(Me.chkAdditionHolCredits, "Addition included in Holiday Credit calculations")
        Me.chkAdditionHolCredits.UseVisualStyleBackColor = False
        '
        'chkAdditionHol
        '
        Me.chkAdditionHol.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.chkAdditionHol.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAdditionHol.Enabled = False
        Me.chkAdditionHol.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdditionHol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAdditionHol.Location = New System.Drawing.Point(284, 234)
        Me.chkAdditionHol.Name = "chkAdditionHol"
        Me.chkAdditionHol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAdditionHol.Size = New System.Drawing.Size(14, 13)
        Me.chkAdditionHol.TabIndex = 1620
        Me.ToolTip1.SetToolTip(Me.chkAdditionHol, "Addition multiplied by number of weeks pay")
        Me.chkAdditionHol.UseVisualStyleBackColor = False
        '
        'cmdAdditionMoveNext
        '
        Me.cmdAdditionMoveNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdditionMoveNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdditionMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdditionMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdditionMoveNext.Location = New System.Drawing.Point(729, 319)
        Me.cmdAdditionMoveNext.Name = "cmdAdditionMoveNext"
        Me.cmdAdditionMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdditionMoveNext.Size = New System.Drawing.Size(26, 23)
        Me.cmdAdditionMoveNext.TabIndex = 1780
        Me.cmdAdditionMoveNext.Text = ">"
        Me.ToolTip1.SetToolTip(Me.cmdAdditionMoveNext, "Move to Next Tab")
        Me.cmdAdditionMoveNext.UseVisualStyleBackColor = False
        '
        'chkAdditionNI
        '
        Me.chkAdditionNI.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.chkAdditionNI.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAdditionNI.Enabled = False
        Me.chkAdditionNI.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdditionNI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAdditionNI.Location = New System.Drawing.Point(214, 234)
        Me.chkAdditionNI.Name = "chkAdditionNI"
        Me.chkAdditionNI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAdditionNI.Size = New System.Drawing.Size(14, 13)
        Me.chkAdditionNI.TabIndex = 1590
        Me.ToolTip1.SetToolTip(Me.chkAdditionNI, "Addition Subject to NI")
        Me.chkAdditionNI.UseVisualStyleBackColor = False
        '
        'chkAdditionTax
        '
        Me.chkAdditionTax.BackColor = System.Drawing.SystemColors.HighlightText
        Me.chkAdditionTax.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAdditionTax.Enabled = False
        Me.chkAdditionTax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdditionTax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAdditionTax.Location = New System.Drawing.Point(190, 234)
        Me.chkAdditionTax.Name = "chkAdditionTax"
        Me.chkAdditionTax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAdditionTax.Size = New System.Drawing.Size(14, 13)
        Me.chkAdditionTax.TabIndex = 1580
        Me.ToolTip1.SetToolTip(Me.chkAdditionTax, "Addition Subject to Tax")
        Me.chkAdditionTax.UseVisualStyleBackColor = False
        '
        'chkAdditionPension
        '
        Me.chkAdditionPension.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.chkAdditionPension.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAdditionPension.Enabled = False
        Me.chkAdditionPension.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdditionPension.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAdditionPension.Location = New System.Drawing.Point(237, 234)
        Me.chkAdditionPension.Name = "chkAdditionPension"
        Me.chkAdditionPension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAdditionPension.Size = New System.Drawing.Size(14, 13)
        Me.chkAdditionPension.TabIndex = 1600
        Me.ToolTip1.SetToolTip(Me.chkAdditionPension, "Addition Subject to Pension")
        Me.chkAdditionPension.UseVisualStyleBackColor = False
        '
        'chkAdditionGrossUp
        '
        Me.chkAdditionGrossUp.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.chkAdditionGrossUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAdditionGrossUp.Enabled = False
        Me.chkAdditionGrossUp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdditionGrossUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAdditionGrossUp.Location = New System.Drawing.Point(260, 234)
        Me.chkAdditionGrossUp.Name = "chkAdditionGrossUp"
        Me.chkAdditionGrossUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAdditionGrossUp.Size = New System.Drawing.Size(14, 13)
        Me.chkAdditionGrossUp.TabIndex = 1610
        Me.ToolTip1.SetToolTip(Me.chkAdditionGrossUp, "Gross Up")
        Me.chkAdditionGrossUp.UseVisualStyleBackColor = False
        '
        'txtAdditionRateHours
        '
        Me.txtAdditionRateHours.AcceptsReturn = True
        Me.txtAdditionRateHours.BackColor = System.Drawing.SystemColors.Control
        Me.txtAdditionRateHours.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAdditionRateHours.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdditionRateHours.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtAdditionRateHours.Location = New System.Drawing.Point(350, 230)
        Me.txtAdditionRateHours.MaxLength = 20
        Me.txtAdditionRateHours.Name = "txtAdditionRateHours"
        Me.txtAdditionRateHours.ReadOnly = True
        Me.txtAdditionRateHours.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAdditionRateHours.Size = New System.Drawing.Size(86, 20)
        Me.txtAdditionRateHours.TabIndex = 1660
        Me.txtAdditionRateHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtAdditionRateHours, "Rate")
        '
        'cboAdditionDescription
        '
        Me.cboAdditionDescription.BackColor = System.Drawing.SystemColors.Window
        Me.cboAdditionDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAdditionDescription.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAdditionDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAdditionDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAdditionDescription.Location = New System.Drawing.Point(2, 230)
        Me.cboAdditionDescription.Name = "cboAdditionDescription"
        Me.cboAdditionDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAdditionDescription.Size = New System.Drawing.Size(184, 21)
        Me.cboAdditionDescription.TabIndex = 1570
        Me.ToolTip1.SetToolTip(Me.cboAdditionDescription, "Addition Description")
        '
        'txtAdditionRateFactor
        '
        Me.txtAdditionRateFactor.AcceptsReturn = True
        Me.txtAdditionRateFactor.BackColor = System.Drawing.SystemColors.Control
        Me.txtAdditionRateFactor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAdditionRateFactor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdditionRateFactor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtAdditionRateFactor.Location = New System.Drawing.Point(436, 230)
        Me.txtAdditionRateFactor.MaxLength = 5
        Me.txtAdditionRateFactor.Name = "txtAdditionRateFactor"
        Me.txtAdditionRateFactor.ReadOnly = True
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
        InitializeComponentPart9()
        InitializeComponentPart10()
    End Sub

End Class
