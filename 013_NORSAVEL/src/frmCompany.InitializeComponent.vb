' Declares part of a company settings form and builds its control tree. InitializeComponent first
' creates the components container, then the ToolTip and the VB6 control-array objects that are
' registered with it, and creates the controls with New. Next it suspends layout on each tab page
' and container, and calls BeginInit on the picture box and the control arrays, so that later
' property changes do not trigger repeated layout passes. It then sets properties on the first
' buttons and hands the remaining work to InitializeComponentPart2 through
' InitializeComponentPart13, called in that order. Option Strict Off lets implicit narrowing
' conversions and late binding compile throughout this file.
Option Strict Off
Option Explicit On

Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form
#Region "Windows Code"

    ''' <summary>
    ''' Built with plain New rather than with Me.components. Disposing the container therefore does
    ''' not reach it.
    ''' </summary>
    Public WithEvents dlgBrowseOpen As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Public on a member of a Friend class reaches only this assembly. Because the field is
    ''' WithEvents, assigning a new TextBox to it detaches Handles-clause handlers from the old
    ''' control and attaches them to the new one. The old control stays in whatever Controls
    ''' collection holds it.
    ''' </summary>
    Public WithEvents txtCountry As System.Windows.Forms.TextBox
    Public WithEvents txtPostcode As System.Windows.Forms.TextBox
    Public WithEvents txtCompanyAddress4 As System.Windows.Forms.TextBox
    Public WithEvents txtCompanyAddress3 As System.Windows.Forms.TextBox
    Public WithEvents txtCompanyAddress2 As System.Windows.Forms.TextBox
    Public WithEvents txtCompanyAddress1 As System.Windows.Forms.TextBox
    Public WithEvents txtEmpAllowMsg As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A RadioButton excludes only the other radio buttons that share its parent container. Moving
    ''' optAnnual, optQuarterly or optMonthly to a different container therefore changes which of
    ''' them can be checked together.
    ''' </summary>
    Public WithEvents fraHMRCPayment As System.Windows.Forms.GroupBox
    Public WithEvents optAnnual As System.Windows.Forms.RadioButton
    Public WithEvents optQuarterly As System.Windows.Forms.RadioButton
    Public WithEvents optMonthly As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The tab pages are Protected WithEvents. A form inheriting frmCompany can handle their events
    ''' or replace them, but other classes in the assembly cannot reach them.
    ''' </summary>
    Protected WithEvents TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Public WithEvents optDeductPensionFromNet As System.Windows.Forms.RadioButton
    Public WithEvents optIncludePensionInGross As System.Windows.Forms.RadioButton
    Public WithEvents Label62 As System.Windows.Forms.Label
    Public WithEvents Label61 As System.Windows.Forms.Label
    Public WithEvents Label60 As System.Windows.Forms.Label
    Public WithEvents Label59 As System.Windows.Forms.Label
    Public WithEvents chkProRataAgreement As System.Windows.Forms.CheckBox
    Public WithEvents chkAllowTalmevikToAssessWorkers As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Private, unlike the Public labels declared around it, so only frmCompany's own code can
    ''' change its text or layout.
    ''' </summary>
    Private WithEvents Label109 As System.Windows.Forms.Label
    ''' <summary>
    ''' InitializeComponent suspends layout on this group together with the calendar groups.
    ''' Label102, declared next, is Private while the group itself is Public.
    ''' </summary>
    Public WithEvents grpAcceptCalDates As System.Windows.Forms.GroupBox
    Private WithEvents Label102 As System.Windows.Forms.Label
    Public WithEvents radLastDayOfMonth As System.Windows.Forms.RadioButton
    Protected WithEvents TabPage5 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Both postpone check boxes are created before grpNewEmpPostpone and grpStagingPostpone. The
    ''' new-employment combo boxes and radio buttons declared below them are created in the
    ''' new-employment sequence.
    ''' </summary>
    Public WithEvents chkPostponeOnStaging As System.Windows.Forms.CheckBox
    Public WithEvents chkPostponeOnNewEmployment As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' There is one combo box for each pay frequency (monthly, weekly, two-weekly and four-weekly)
    ''' plus cboNewEmpPostponeAssess. The cboEJ fields for TabPage6 repeat the same set of five.
    ''' </summary>
    Public WithEvents cboNewEmpPostponeAssess As System.Windows.Forms.ComboBox
    Public WithEvents cboNewEmpWeekly As System.Windows.Forms.ComboBox
    Public WithEvents cboNewEmp4Weekly As System.Windows.Forms.ComboBox
    Public WithEvents cboNewEmp2Weekly As System.Windows.Forms.ComboBox
    Public WithEvents cboNewEmpMonthly As System.Windows.Forms.ComboBox
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label69 As System.Windows.Forms.Label
    Public WithEvents Label72 As System.Windows.Forms.Label
    Public WithEvents radNewEmpOwnPostponement As System.Windows.Forms.RadioButton
    Public WithEvents Label77 As System.Windows.Forms.Label
    Public WithEvents Label78 As System.Windows.Forms.Label
    Public WithEvents Label79 As System.Windows.Forms.Label
    Public WithEvents Label80 As System.Windows.Forms.Label
    Public WithEvents Label82 As System.Windows.Forms.Label
    Public WithEvents radNewEmpPayPeriodPostponement As System.Windows.Forms.RadioButton
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Label68 As System.Windows.Forms.Label
    Public WithEvents lblStagingPostponeLabel3 As System.Windows.Forms.Label
    Public WithEvents lblStagingPostponeLabel2 As System.Windows.Forms.Label
    Public WithEvents lblStagingPostponeLabel1 As System.Windows.Forms.Label
    Public WithEvents radStagingOwnPostponement As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The four lblStagingDeferal labels follow the same frequency split as the staging combo boxes
    ''' cboMonthly, cboFourWeeks, cboTwoWeeks and cboWeeks.
    ''' </summary>
    Public WithEvents lblStagingDeferal4Weekly As System.Windows.Forms.Label
    Public WithEvents lblStagingDeferal2Weekly As System.Windows.Forms.Label
    Public WithEvents lblStagingDeferalWeekly As System.Windows.Forms.Label
    Public WithEvents lblStagingDeferalMonthly As System.Windows.Forms.Label
    Public WithEvents Label67 As System.Windows.Forms.Label
    Public WithEvents Label66 As System.Windows.Forms.Label
    Public WithEvents Label65 As System.Windows.Forms.Label
    Public WithEvents Label64 As System.Windows.Forms.Label
    Public WithEvents lblDeferalDate As System.Windows.Forms.Label
    Public WithEvents Label63 As System.Windows.Forms.Label
    Public WithEvents radStagingPayPeriodPostponement As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' InitializeComponent creates TabPage6 immediately before fraEJPostponement and grpEJPostpone,
    ''' and it suspends layout on all three in that same order.
    ''' </summary>
    Protected WithEvents TabPage6 As System.Windows.Forms.TabPage
    Public WithEvents cboEJPostponeAssess As System.Windows.Forms.ComboBox
    Public WithEvents cboEJMonthly As System.Windows.Forms.ComboBox
    Public WithEvents cboEJWeekly As System.Windows.Forms.ComboBox
    Public WithEvents cboEJ2Weekly As System.Windows.Forms.ComboBox
    Public WithEvents cboEJ4Weekly As System.Windows.Forms.ComboBox
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents radEJOwnPostponement As System.Windows.Forms.RadioButton
    Public WithEvents Label56 As System.Windows.Forms.Label
    Public WithEvents Label70 As System.Windows.Forms.Label
    Public WithEvents Label71 As System.Windows.Forms.Label
    Public WithEvents Label83 As System.Windows.Forms.Label
    Public WithEvents Label85 As System.Windows.Forms.Label
    Public WithEvents radEJPayPeriodPostponement As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Created after all of grpEJPostpone's combo boxes, labels and radio buttons, just before
    ''' Label58.
    ''' </summary>
    Public WithEvents chkEnableEJPostponement As System.Windows.Forms.CheckBox
    Protected WithEvents TabPage7 As System.Windows.Forms.TabPage
    Public WithEvents radEmailLettersToEmployees As System.Windows.Forms.RadioButton
    Public WithEvents radEmailLettersToCompany As System.Windows.Forms.RadioButton
    Public WithEvents Label101 As System.Windows.Forms.Label
    Public WithEvents chkEmpRejoinOnceIn12months As System.Windows.Forms.CheckBox
    Public WithEvents Label92 As System.Windows.Forms.Label
    Public WithEvents Label91 As System.Windows.Forms.Label
    Public WithEvents Label89 As System.Windows.Forms.Label
    Public WithEvents Label90 As System.Windows.Forms.Label
    Public WithEvents Label98 As System.Windows.Forms.Label
    Public WithEvents Label97 As System.Windows.Forms.Label
    Public WithEvents lblFirstPhasingPeriod As System.Windows.Forms.Label
    Public WithEvents chkApplyDCPhasing As System.Windows.Forms.CheckBox
    Public WithEvents Label95 As System.Windows.Forms.Label
    Public WithEvents Label94 As System.Windows.Forms.Label
    Public WithEvents lblSecondPhasingPeriod As System.Windows.Forms.Label
    Public WithEvents Label88 As System.Windows.Forms.Label
    Public WithEvents Label87 As System.Windows.Forms.Label
    Public WithEvents lblTransitionalPeriodEnd As System.Windows.Forms.Label
    Public WithEvents Label81 As System.Windows.Forms.Label
    Public WithEvents Label76 As System.Windows.Forms.Label
    Public WithEvents Label75 As System.Windows.Forms.Label
    Public WithEvents Label74 As System.Windows.Forms.Label
    Public WithEvents Label73 As System.Windows.Forms.Label
    Public WithEvents Label55 As System.Windows.Forms.Label
    Public WithEvents Label47 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    ''' <summary>
    ''' InitializeComponent creates the SMTP server, port, login name, login password, SSL and
    ''' sender fields right after this group, together with cboEmailOptionsDistributionType.
    ''' </summary>
    Public WithEvents grpEmailOptions As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Created with the three email buttons, the payslip email check box and the address, password
    ''' and retype-password boxes that follow it. Its layout is suspended alongside grpEmailOptions.
    ''' </summary>
    Public WithEvents grpEmailingReports As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Protected, while btnEmailConfigureCompanyMessage beside it is Friend. A derived form can
    ''' reach this button and btnEmailConfigureMessage, but other classes in the assembly can reach
    ''' only the Friend one.
    ''' </summary>
    Protected WithEvents btnSendCompanyPassword As System.Windows.Forms.Button
    Protected WithEvents btnEmailConfigureMessage As System.Windows.Forms.Button
    ''' <summary>
    ''' Public, while lblQuarterlyTaxText, which is created beside it on the reports tab, is not
    ''' among these declarations.
    ''' </summary>
    Public WithEvents txtQuarterlyTaxText As System.Windows.Forms.TextBox
    Protected WithEvents TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents chkMicroEmployerTempRelaxation As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The Galralia test button, label and company database ID box are created directly after this
    ''' group and before the GL code text boxes on _tabCompany_TabPage7.
    ''' </summary>
    Public WithEvents grpGalralia As System.Windows.Forms.GroupBox
    Public WithEvents cmdTestConnection As System.Windows.Forms.Button
    Public WithEvents lblGalralia As System.Windows.Forms.Label
    Public WithEvents txtGalraliaCompanyDatabaseID As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Protected like the numbered tab pages. PanDeclarations and the six yes/no groups for
    ''' declarations are created after it, and their layout is suspended in the same order.
    ''' </summary>
    Protected WithEvents tabDeclarations As System.Windows.Forms.TabPage
    Public WithEvents Label99 As System.Windows.Forms.Label
    Protected WithEvents TabPage3 As System.Windows.Forms.TabPage
    Protected WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The portal group is Public, so another class can move or hide it. The combo boxes declared
    ''' below it are Private, so their selected values can be read or changed only through
    ''' frmCompany.
    ''' </summary>
    Public WithEvents fraPortal As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Private WithEvents Label115 As System.Windows.Forms.Label
    ''' <summary>
    ''' The portal combo boxes and labels in this group are Private, unlike almost every other
    ''' control here. Only code inside frmCompany can read or set the company portal options,
    ''' payslip, P60 and P45 release and employee access level. Another form that needs these values
    ''' has to go through members of this class.
    ''' </summary>
    Private WithEvents cboAllowCompanyToSetRemittancePaid As System.Windows.Forms.ComboBox
    Private WithEvents Label119 As System.Windows.Forms.Label
    ''' <summary>
    ''' Created right after Label119 and before GroupBox27, making it the second of the two Private
    ''' combo boxes in GroupBox25's creation sequence.
    ''' </summary>
    Private WithEvents cboCompanyPortalAccess As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Public like GroupBox25, while every label and release combo box declared after it up to
    ''' Label96 is Private.
    ''' </summary>
    Public WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Private WithEvents Label114 As System.Windows.Forms.Label
    Private WithEvents cboReleasePayslipToEmployee As System.Windows.Forms.ComboBox
    Private WithEvents Label113 As System.Windows.Forms.Label
    Private WithEvents cboReleaseP60ToEmployee As System.Windows.Forms.ComboBox
    Private WithEvents Label112 As System.Windows.Forms.Label
    Private WithEvents cboReleaseP45ToEmployee As System.Windows.Forms.ComboBox
    Private WithEvents Label111 As System.Windows.Forms.Label
    Private WithEvents Label96 As System.Windows.Forms.Label
    ''' <summary>
    ''' Public, so other classes in the assembly can show or hide the group.
    ''' chkSynchroniseWithPortal is created right after it, followed by Label11.
    ''' </summary>
    Public WithEvents grpCyteFen As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Private, as are the portal combo boxes above it. The synchronise setting can be read or
    ''' changed only from inside this form.
    ''' </summary>
    Private WithEvents chkSynchroniseWithPortal As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdDivDepLocGL = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdGLCodes = New System.Windows.Forms.Button()
        Me.cmdAdditionsDeductions = New System.Windows.Forms.Button()
        Me.cmdAddNew = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdUndo = New System.Windows.Forms.Button()
        Me.cmdGeneralMoveNext = New System.Windows.Forms.Button()
        Me.cmdPaymentsMoveNext = New System.Windows.Forms.Button()
        Me.cmdWeeks = New System.Windows.Forms.Button()
        Me.cmdCalendarMoveNext = New System.Windows.Forms.Button()
        Me.cmdReportsMoveNext = New System.Windows.Forms.Button()
        Me.cmdFBIMoveNext = New System.Windows.Forms.Button()
        Me.chkParallelRun = New System.Windows.Forms.CheckBox()
        Me.cmdMoveUp = New System.Windows.Forms.Button()
        Me.cmdMoveDown = New System.Windows.Forms.Button()
        Me.lstGLCodeFormat = New System.Windows.Forms.ListBox()
        Me.cmdRemoveAll = New System.Windows.Forms.Button()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.cmdCopyAll = New System.Windows.Forms.Button()
        Me.cmdCopy = New System.Windows.Forms.Button()
        Me.lstGLCategory = New System.Windows.Forms.ListBox()
        Me.cmdPayslipReportsMoveNext = New System.Windows.Forms.Button()
        Me.cmdBureauMovenext = New System.Windows.Forms.Button()
        Me.cmdGLCodeMoveNext = New System.Windows.Forms.Button()
        Me.cmdUserMoveNext = New System.Windows.Forms.Button()
        Me.cmdEmployeeMoveNext = New System.Windows.Forms.Button()
        Me.cmdBillingMoveNext = New System.Windows.Forms.Button()
        Me.cmdDeclarationsMoveNext = New System.Windows.Forms.Button()
        Me.cmdPensionMovenext = New System.Windows.Forms.Button()
        Me.cmdTaxMoveNext = New System.Windows.Forms.Button()
        Me.chkUseForHMRCRepayments = New System.Windows.Forms.CheckBox()
        Me.cmdAEMoveNext = New System.Windows.Forms.Button()
        Me.cmdEJMoveNext = New System.Windows.Forms.Button()
        Me.cmdAELetterMoveNext = New System.Windows.Forms.Button()
        Me.cmdAddContacts = New System.Windows.Forms.Button()
        Me.cmdUndoAELetters = New System.Windows.Forms.Button()
        Me.cmdSaveAELetters = New System.Windows.Forms.Button()
        Me.dlgBrowseOpen = New System.Windows.Forms.OpenFileDialog()
        Me.lstCompany = New System.Windows.Forms.ListBox()
        Me.tabCompany = New System.Windows.Forms.TabControl()
        Me._tabCompany_TabPage0 = New System.Windows.Forms.TabPage()
        Me.fraGeneral = New System.Windows.Forms.Panel()
        Me.lblBureau = New System.Windows.Forms.Label()
        Me.cboBureau = New System.Windows.Forms.ComboBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.txtFaxNo = New System.Windows.Forms.TextBox()
        Me.txtTelephoneNo = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtCountry = New System.Windows.Forms.TextBox()
        Me.txtPostcode = New System.Windows.Forms.TextBox()
        Me.txtCompanyAddress4 = New System.Windows.Forms.TextBox()
        Me.txtCompanyAddress3 = New System.Windows.Forms.TextBox()
        Me.txtCompanyAddress2 = New System.Windows.Forms.TextBox()
        Me.txtCompanyAddress1 = New System.Windows.Forms.TextBox()
        Me.cmdLogoBrowse = New System.Windows.Forms.Button()
        Me.txtLogo = New System.Windows.Forms.TextBox()
        Me.fraCostings = New System.Windows.Forms.GroupBox()
        Me._optCosting_2 = New System.Windows.Forms.RadioButton()
        Me._optCosting_1 = New System.Windows.Forms.RadioButton()
        Me._optCosting_0 = New System.Windows.Forms.RadioButton()
        Me.cboSection = New System.Windows.Forms.ComboBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.txtClientNumber = New System.Windows.Forms.TextBox()
        Me.fraHolCredits = New System.Windows.Forms.GroupBox()
        Me.chkAllowHolAccRelease = New System.Windows.Forms.CheckBox()
        Me.chkIncStatPayinHolCredits = New System.Windows.Forms.CheckBox()
        Me.chkDisableHolCredWarning = New System.Windows.Forms.CheckBox()
        Me.txtGPLimit = New System.Windows.Forms.TextBox()
        Me.txtHolidayGPPer = New System.Windows.Forms.TextBox()
        Me.lblGPLimit = New System.Windows.Forms.Label()
        Me.lblHolidayGPPer = New System.Windows.Forms.Label()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me._chkDisplay_0 = New System.Windows.Forms.CheckBox()
        Me._chkDisplay_1 = New System.Windows.Forms.CheckBox()
        Me.txtStaffNumberLength = New System.Windows.Forms.TextBox()
        Me._lblFormLabel_3 = New System.Windows.Forms.Label()
        Me.mecDateCessation = New System.Windows.Forms.MaskedTextBox()
        Me.imgLogo = New System.Windows.Forms.PictureBox()
        Me.lblLogo = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblSection = New System.Windows.Forms.Label()
        Me.lblClientNumber = New System.Windows.Forms.Label()
        Me._lblFormLabel_2 = New System.Windows.Forms.Label()
        Me._lblFormLabel_1 = New System.Windows.Forms.Label()
        Me._lblFormLabel_0 = New System.Windows.Forms.Label()
        Me._lblFormLabel_28 = New System.Windows.Forms.Label()
        Me._tabCompany_TabPage1 = New System.Windows.Forms.TabPage()
        Me.fraTax = New System.Windows.Forms.Panel()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.txtCoHouseReference = New System.Windows.Forms.TextBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.txtApprenticeLevyAllowance = New System.Windows.Forms.TextBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.lnkBFApprenticeLevy = New System.Windows.Forms.LinkLabel()
        Me.lnkBFEmploymentAllowance = New System.Windows.Forms.LinkLabel()
        Me.chkApprenticeLevyClaimStatus = New System.Windows.Forms.CheckBox()
        Me.txtEmpAllowMsg = New System.Windows.Forms.TextBox()
        Me.chkClaimEmpAllow = New System.Windows.Forms.CheckBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.txtSAUTR = New System.Windows.Forms.TextBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.cmdHMRCAddNewBank = New System.Windows.Forms.Button()
        Me.cboHMRCBankSortCode = New System.Windows.Forms.ComboBox()
        Me.txtHMRCAccountNumber = New System.Windows.Forms.TextBox()
        Me.lblHMRCBankName = New System.Windows.Forms.Label()
        Me.lblHMRCBankBranch = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.fraHMRCPayment = New System.Windows.Forms.GroupBox()
        Me.cboPaidTaxMonth = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.optAnnual = New System.Windows.Forms.RadioButton()
        Me.optQuarterly = New System.Windows.Forms.RadioButton()
        Me.optMonthly = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkForiegnTaxDeduction = New System.Windows.Forms.CheckBox()
        Me.grpSplitScheme = New System.Windows.Forms.GroupBox()
        Me.chkSplitPAYEScheme = New System.Windows.Forms.CheckBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.optSchemeTypeNormal = New System.Windows.Forms.RadioButton()
        Me.optSchemeTypeEmployee = New System.Windows.Forms.RadioButton()
        Me.optSchemeTypePension = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.radXML = New System.Windows.Forms.RadioButton()
        Me.radCSV = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCMECRef = New System.Windows.Forms.TextBox()
        Me.fraContractorUTR = New System.Windows.Forms.GroupBox()
        Me.txtContractorUTR = New System.Windows.Forms.TextBox()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.txtTaxRefSearch = New System.Windows.Forms.TextBox()
        Me.cmdTaxRefSearch = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.fraTaxDistrict = New System.Windows.Forms.GroupBox()
        Me.cboTaxDistrict = New System.Windows.Forms.ComboBox()
        Me.cmdTaxDistrict = New System.Windows.Forms.Button()
        Me.txtTaxDistrictRef = New System.Windows.Forms.TextBox()
        Me.lblTaxDistrictName = New System.Windows.Forms.Label()
        Me._lblFormLabel_4 = New System.Windows.Forms.Label()
        Me._lblFormLabel_5 = New System.Windows.Forms.Label()
        Me._lblFormLabel_6 = New System.Windows.Forms.Label()
        Me.fraAccountsOffice = New System.Windows.Forms.GroupBox()
        Me.txtAccountsRef5 = New System.Windows.Forms.TextBox()
        Me.txtAccountsRef1 = New System.Windows.Forms.TextBox()
        Me.txtAccountsRef3 = New System.Windows.Forms.TextBox()
        Me.txtAccountsRef4 = New System.Windows.Forms.TextBox()
        Me.lblAccountsRef2 = New System.Windows.Forms.Label()
        Me.fraDefaultNIMethod = New System.Windows.Forms.GroupBox()
        Me.cboNIMethod = New System.Windows.Forms.ComboBox()
        Me.chkSmallEmployer = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.fraPension = New System.Windows.Forms.Panel()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.optDeductPensionFromNet = New System.Windows.Forms.RadioButton()
        Me.optIncludePensionInGross = New System.Windows.Forms.RadioButton()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.txtPensionRegLetterCode = New System.Windows.Forms.TextBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.fraProRata = New System.Windows.Forms.GroupBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.chkProRataAgreement = New System.Windows.Forms.CheckBox()
        Me.fraPayReference = New System.Windows.Forms.GroupBox()
        Me.fraAlignPRPPayPeriod = New System.Windows.Forms.Panel()
        Me.radAlignPayPeriodEnd = New System.Windows.Forms.RadioButton()
        Me.radAlignPayslipDate = New System.Windows.Forms.RadioButton()
        Me.radPRPAlignRelevantPayPeriod = New System.Windows.Forms.RadioButton()
        Me.radPRPAlignTaxPeriod = New System.Windows.Forms.RadioButton()
        Me.fraDefaultAEScheme = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.chkAllowTalmevikToAssessWorkers = New System.Windows.Forms.CheckBox()
        Me.cboAEFundName = New System.Windows.Forms.ComboBox()
        Me._lblFormLabel_67 = New System.Windows.Forms.Label()
        Me.fraAE = New System.Windows.Forms.GroupBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.mecStagingDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me._tabCompany_TabPage3 = New System.Windows.Forms.TabPage()
        Me.grpAcceptCalDates = New System.Windows.Forms.GroupBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.chkAcceptDates = New System.Windows.Forms.CheckBox()
        Me.grpOtherPayFreq = New System.Windows.Forms.GroupBox()
        Me.mecMth12PayslipDate = New System.Windows.Forms.MaskedTextBox()
        Me.mecMth12PayPeriodEnd = New System.Windows.Forms.MaskedTextBox()
        Me.txtMth12 = New System.Windows.Forms.TextBox()
        Me.txtMth9 = New System.Windows.Forms.TextBox()
        Me.txtMth6 = New System.Windows.Forms.TextBox()
        Me.txtMth3 = New System.Windows.Forms.TextBox()
        Me.mecMth3PayslipDate = New System.Windows.Forms.MaskedTextBox()
        Me.mecMth3PayPeriodEnd = New System.Windows.Forms.MaskedTextBox()
        Me.mecMth6PayslipDate = New System.Windows.Forms.MaskedTextBox()
        Me.mecMth6PayPeriodEnd = New System.Windows.Forms.MaskedTextBox()
        Me.mecMth9PayslipDate = New System.Windows.Forms.MaskedTextBox()
        Me.mecMth9PayPeriodEnd = New System.Windows.Forms.MaskedTextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me._fraCalendar_0 = New System.Windows.Forms.GroupBox()
        Me.radLastDayOfMonth = New System.Windows.Forms.RadioButton()
        Me.mecMonthPayPeriodEnd = New System.Windows.Forms.MaskedTextBox()
        Me.mecMonthPayslipDate = New System.Windows.Forms.MaskedTextBox()
        Me.cboTaxMonth = New System.Windows.Forms.ComboBox()
        Me.cboDay = New System.Windows.Forms.ComboBox()
        Me.cboWeekNumber = New System.Windows.Forms.ComboBox()
        Me.cmdMonths = New System.Windows.Forms.Button()
        Me._optMonthRepeatedType_1 = New System.Windows.Forms.RadioButton()
        Me.txtDayNumber = New System.Windows.Forms.TextBox()
        Me._optMonthRepeatedType_0 = New System.Windows.Forms.RadioButton()
        Me._lblFormLabel_40 = New System.Windows.Forms.Label()
        Me._lblFormLabel_26 = New System.Windows.Forms.Label()
        Me._lblFormLabel_29 = New System.Windows.Forms.Label()
        Me._lblFormLabel_30 = New System.Windows.Forms.Label()
        Me._lblFormLabel_23 = New System.Windows.Forms.Label()
        Me._lblFormLabel_24 = New System.Windows.Forms.Label()
        Me._fraCalendar_1 = New System.Windows.Forms.GroupBox()
        Me.cboTaxFourWeek = New System.Windows.Forms.ComboBox()
        Me.cboTaxTwoWeek = New System.Windows.Forms.ComboBox()
        Me.cboTaxWeek = New System.Windows.Forms.ComboBox()
        Me.mecWeekPayslipDate = New System.Windows.Forms.MaskedTextBox()
        Me.mecWeekPayPeriodEnd = New System.Windows.Forms.MaskedTextBox()
        Me.mecTwoWeekPayslipDate = New System.Windows.Forms.MaskedTextBox()
        Me.mecTwoWeekPayPeriodEnd = New System.Windows.Forms.MaskedTextBox()
        Me.mecFourWeekPayslipDate = New System.Windows.Forms.MaskedTextBox()
        Me.mecFourWeekPayPeriodEnd = New System.Windows.Forms.MaskedTextBox()
        Me._lblFormLabel_9 = New System.Windows.Forms.Label()
        Me._lblFormLabel_22 = New System.Windows.Forms.Label()
        Me._lblFormLabel_8 = New System.Windows.Forms.Label()
        Me._lblFormLabel_21 = New System.Windows.Forms.Label()
        Me._lblFormLabel_20 = New System.Windows.Forms.Label()
        Me._lblFormLabel_19 = New System.Windows.Forms.Label()
        Me._lblFormLabel_18 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.fraAEPostponement = New System.Windows.Forms.GroupBox()
        Me.chkPostponeOnStaging = New System.Windows.Forms.CheckBox()
        Me.chkPostponeOnNewEmployment = New System.Windows.Forms.CheckBox()
        Me.grpNewEmpPostpone = New System.Windows.Forms.GroupBox()
        Me.cboNewEmpPostponeAssess = New System.Windows.Forms.ComboBox()
        Me.cboNewEmpWeekly = New System.Windows.Forms.ComboBox()
        Me.cboNewEmp4Weekly = New System.Windows.Forms.ComboBox()
        Me.cboNewEmp2Weekly = New System.Windows.Forms.ComboBox()
        Me.cboNewEmpMonthly = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.radNewEmpOwnPostponement = New System.Windows.Forms.RadioButton()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.radNewEmpPayPeriodPostponement = New System.Windows.Forms.RadioButton()
        Me.grpStagingPostpone = New System.Windows.Forms.GroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cboMonthly = New System.Windows.Forms.ComboBox()
        Me.cboFourWeeks = New System.Windows.Forms.ComboBox()
        Me.cboTwoWeeks = New System.Windows.Forms.ComboBox()
        Me.cboWeeks = New System.Windows.Forms.ComboBox()
        Me.mecDelayAssessmentDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.lblStagingPostponeLabel3 = New System.Windows.Forms.Label()
        Me.lblStagingPostponeLabel2 = New System.Windows.Forms.Label()
        Me.lblStagingPostponeLabel1 = New System.Windows.Forms.Label()
        Me.radStagingOwnPostponement = New System.Windows.Forms.RadioButton()
        Me.lblStagingDeferal4Weekly = New System.Windows.Forms.Label()
        Me.lblStagingDeferal2Weekly = New System.Windows.Forms.Label()
        Me.lblStagingDeferalWeekly = New System.Windows.Forms.Label()
        Me.lblStagingDeferalMonthly = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.lblDeferalDate = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.radStagingPayPeriodPostponement = New System.Windows.Forms.RadioButton()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.fraEJPostponement = New System.Windows.Forms.Panel()
        Me.grpEJPostpone = New System.Windows.Forms.GroupBox()
        Me.cboEJPostponeAssess = New System.Windows.Forms.ComboBox()
        Me.cboEJMonthly = New System.Windows.Forms.ComboBox()
        Me.cboEJWeekly = New System.Windows.Forms.ComboBox()
        Me.cboEJ2Weekly = New System.Windows.Forms.ComboBox()
        Me.cboEJ4Weekly = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.radEJOwnPostponement = New System.Windows.Forms.RadioButton()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.radEJPayPeriodPostponement = New System.Windows.Forms.RadioButton()
        Me.chkEnableEJPostponement = New System.Windows.Forms.CheckBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.fraCompanyAELetters = New System.Windows.Forms.Panel()
        Me.radEmailLettersToEmployees = New System.Windows.Forms.RadioButton()
        Me.radEmailLettersToCompany = New System.Windows.Forms.RadioButton()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.chkEmpRejoinOnceIn12months = New System.Windows.Forms.CheckBox()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.txtHowToOptInNewEmp = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.cboEmpOptIn = New System.Windows.Forms.ComboBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.txtHowToOptOut = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.cboEmpOptOut = New System.Windows.Forms.ComboBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.lblFirstPhasingPeriod = New System.Windows.Forms.Label()
        Me.chkApplyDCPhasing = New System.Windows.Forms.CheckBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.lblSecondPhasingPeriod = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.lblTransitionalPeriodEnd = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.cboSignatoryAELetters = New System.Windows.Forms.ComboBox()
        Me.cboGeneralAEQueries = New System.Windows.Forms.ComboBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.cboAELetterPension = New System.Windows.Forms.ComboBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me._tabCompany_TabPage2 = New System.Windows.Forms.TabPage()
        Me.fraPayments = New System.Windows.Forms.Panel()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.txtApprenticeLevyAllowanceOverride = New System.Windows.Forms.TextBox()
        Me.txtApprenticeLevyOverride = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.grpStatutoryRecovery = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtOSPPComp = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtSAPComp = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtASPPComp = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtSMPComp = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtOSPPRec = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtSAPRec = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtASPPRec = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtSMPRec = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.chkExcludeOnHold = New System.Windows.Forms.CheckBox()
        Me.chkPayEmpNoHours = New System.Windows.Forms.CheckBox()
        Me.txtRounding = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.grpBasicPayAdjustment = New System.Windows.Forms.GroupBox()
        Me.optBasicPayAdjustmentPayAsEntered = New System.Windows.Forms.RadioButton()
        Me.optBasicPayAdjustmentNoPay = New System.Windows.Forms.RadioButton()
        Me.optBasicPayAdjustmentStat = New System.Windows.Forms.RadioButton()
        Me.fraBankDetails = New System.Windows.Forms.GroupBox()
        Me.cmdAddBank = New System.Windows.Forms.Button()
        Me.cboBankSortCode = New System.Windows.Forms.ComboBox()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.lblBankName = New System.Windows.Forms.Label()
        Me.lblBankBranch = New System.Windows.Forms.Label()
        Me._lblFormLabel_11 = New System.Windows.Forms.Label()
        Me._lblFormLabel_12 = New System.Windows.Forms.Label()
        Me._lblFormLabel_13 = New System.Windows.Forms.Label()
        Me._lblFormLabel_14 = New System.Windows.Forms.Label()
        Me.fraAutopay = New System.Windows.Forms.GroupBox()
        Me.txtBACSReference = New System.Windows.Forms.TextBox()
        Me.chkBACSTEL = New System.Windows.Forms.CheckBox()
        Me.chkChapsAdvice = New System.Windows.Forms.CheckBox()
        Me.chkShowBACSHeader = New System.Windows.Forms.CheckBox()
        Me.cboBACSFileFormat = New System.Windows.Forms.ComboBox()
        Me.txtAutopayCustomerNumber = New System.Windows.Forms.TextBox()
        Me.txtAutopayReference = New System.Windows.Forms.TextBox()
        Me.lblReference = New System.Windows.Forms.Label()
        Me.lblCustNo = New System.Windows.Forms.Label()
        Me._lblFormLabel_31 = New System.Windows.Forms.Label()
        Me._lblFormLabel_27 = New System.Windows.Forms.Label()
        Me._tabCompany_TabPage4 = New System.Windows.Forms.TabPage()
        Me.fraReports = New System.Windows.Forms.Panel()
        Me.grpEmailOptions = New System.Windows.Forms.GroupBox()
        Me.txtEmailOptionsSenderAddress = New System.Windows.Forms.TextBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.chkEmailOptionsUseSSL = New System.Windows.Forms.CheckBox()
        Me.txtEmailOptionsLoginPassword = New System.Windows.Forms.TextBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.txtEmailOptionsLoginName = New System.Windows.Forms.TextBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.txtEmailOptionsSMTPPortNo = New System.Windows.Forms.TextBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.txtEmailOptionsSMTPServer = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.txtEmailOptionsSenderName = New System.Windows.Forms.TextBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.lblEmailOptionsDistribution = New System.Windows.Forms.Label()
        Me.cboEmailOptionsDistributionType = New System.Windows.Forms.ComboBox()
        Me.grpEmailingReports = New System.Windows.Forms.GroupBox()
        Me.btnSendCompanyPassword = New System.Windows.Forms.Button()
        Me.btnEmailConfigureCompanyMessage = New System.Windows.Forms.Button()
        Me.btnEmailConfigureMessage = New System.Windows.Forms.Button()
        Me.chkEmailPayslip = New System.Windows.Forms.CheckBox()
        Me.txtRetypePassword = New System.Windows.Forms.TextBox()
        Me.txtEmailPassword = New System.Windows.Forms.TextBox()
        Me.txtEmailAddress = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtQuarterlyTaxText = New System.Windows.Forms.TextBox()
        Me.lblQuarterlyTaxText = New System.Windows.Forms.Label()
        Me.fraOtherReports = New System.Windows.Forms.GroupBox()
        Me.chkOnePageCalcAuditReport = New System.Windows.Forms.CheckBox()
        Me.chkPayDirect = New System.Windows.Forms.CheckBox()
        Me.chkShowERNIOnCalcAudit = New System.Windows.Forms.CheckBox()
        Me.chkThreePartP45 = New System.Windows.Forms.CheckBox()
        Me._chkOtherReports_4 = New System.Windows.Forms.CheckBox()
        Me._chkOtherReports_3 = New System.Windows.Forms.CheckBox()
        Me._chkOtherReports_2 = New System.Windows.Forms.CheckBox()
        Me._chkOtherReports_1 = New System.Windows.Forms.CheckBox()
        Me._chkOtherReports_0 = New System.Windows.Forms.CheckBox()
        Me.chkBACSListDates = New System.Windows.Forms.CheckBox()
        Me.chkCalcAudit = New System.Windows.Forms.CheckBox()
        Me.chkShowAddressOnPayrollLabels = New System.Windows.Forms.CheckBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.fraPayslip = New System.Windows.Forms.Panel()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.chkTotalLinesOnUmbrella = New System.Windows.Forms.CheckBox()
        Me.cboPayslipType = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkSuppressAddressOPHZ = New System.Windows.Forms.CheckBox()
        Me.chkEncrypt = New System.Windows.Forms.CheckBox()
        Me.chkMasterMailerBoxes = New System.Windows.Forms.CheckBox()
        Me.chkShowERNI = New System.Windows.Forms.CheckBox()
        Me.chkWindowedOHPZ1 = New System.Windows.Forms.CheckBox()
        Me.chkShowHolidayCredits = New System.Windows.Forms.CheckBox()
        Me.chkSuppressTitles = New System.Windows.Forms.CheckBox()
        Me.chkForenamesOnPayslip = New System.Windows.Forms.CheckBox()
        Me.chkShowEmployersPension = New System.Windows.Forms.CheckBox()
        Me.chkShowHolidayPay = New System.Windows.Forms.CheckBox()
        Me.chkPrintSalutation = New System.Windows.Forms.CheckBox()
        Me.chkSinglePayslip = New System.Windows.Forms.CheckBox()
        Me.chkShowPayMethod = New System.Windows.Forms.CheckBox()
        Me.chkPrintZeroNetPay = New System.Windows.Forms.CheckBox()
        Me.chkPayslipBoxes = New System.Windows.Forms.CheckBox()
        Me._tabCompany_TabPage5 = New System.Windows.Forms.TabPage()
        Me.fraFBI = New System.Windows.Forms.Panel()
        Me.chkMicroEmployerTempRelaxation = New System.Windows.Forms.CheckBox()
        Me.chkRTIOnBoarded = New System.Windows.Forms.CheckBox()
        Me.chkRTIEnabled = New System.Windows.Forms.CheckBox()
        Me.chkFBIRegistered = New System.Windows.Forms.CheckBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtSenderID = New System.Windows.Forms.TextBox()
        Me.txtFaxExtension = New System.Windows.Forms.TextBox()
        Me.chkFaxWork = New System.Windows.Forms.CheckBox()
        Me.chkFaxMobile = New System.Windows.Forms.CheckBox()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.txtTelephoneExtension = New System.Windows.Forms.TextBox()
        Me.chkTelephoneWork = New System.Windows.Forms.CheckBox()
        Me.chkTelephoneMobile = New System.Windows.Forms.CheckBox()
        Me.txtTelephone = New System.Windows.Forms.TextBox()
        Me.chkEmailWork = New System.Windows.Forms.CheckBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtSurname = New System.Windows.Forms.TextBox()
        Me.txtForename = New System.Windows.Forms.TextBox()
        Me.chkEmailPreferred = New System.Windows.Forms.CheckBox()
        Me.chkTelephonePreferred = New System.Windows.Forms.CheckBox()
        Me.chkFaxPreferred = New System.Windows.Forms.CheckBox()
        Me.cboTitle = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._lblFormLabel_39 = New System.Windows.Forms.Label()
        Me._lblFormLabel_38 = New System.Windows.Forms.Label()
        Me._lblFormLabel_37 = New System.Windows.Forms.Label()
        Me.lblFormaLabel = New System.Windows.Forms.Label()
        Me._lblFormLabel_36 = New System.Windows.Forms.Label()
        Me._lblFormLabel_35 = New System.Windows.Forms.Label()
        Me._lblFormLabel_34 = New System.Windows.Forms.Label()
        Me._lblFormLabel_33 = New System.Windows.Forms.Label()
        Me._lblFormLabel_32 = New System.Windows.Forms.Label()
        Me._tabCompany_TabPage6 = New System.Windows.Forms.TabPage()
        Me.fraBureau = New System.Windows.Forms.Panel()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me.cboCompany = New System.Windows.Forms.ComboBox()
        Me.cmdGoLive = New System.Windows.Forms.Button()
        Me.txtMonthly = New System.Windows.Forms.TextBox()
        Me.txt4Weekly = New System.Windows.Forms.TextBox()
        Me.txt2Weekly = New System.Windows.Forms.TextBox()
        Me.txtWeekly = New System.Windows.Forms.TextBox()
        Me.cmdSetEmpBFFigs = New System.Windows.Forms.Button()
        Me.cmdReopenPeriods = New System.Windows.Forms.Button()
        Me.chk2Weekly = New System.Windows.Forms.CheckBox()
        Me.chkMonthly = New System.Windows.Forms.CheckBox()
        Me.chk4Weekly = New System.Windows.Forms.CheckBox()
        Me.chkWeekly = New System.Windows.Forms.CheckBox()
        Me.chkBacsReport = New System.Windows.Forms.CheckBox()
        Me.lblParallelRun = New System.Windows.Forms.Label()
        Me.lblGoLive = New System.Windows.Forms.Label()
        Me.lblSetEmpBFFigs = New System.Windows.Forms.Label()
        Me.lblReOpenPeriods = New System.Windows.Forms.Label()
        Me.lblTaxWeek = New System.Windows.Forms.Label()
        Me.lblMonthly = New System.Windows.Forms.Label()
        Me.lbl4Weekly = New System.Windows.Forms.Label()
        Me.lbl2Weekly = New System.Windows.Forms.Label()
        Me.lblWeekly = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._tabCompany_TabPage7 = New System.Windows.Forms.TabPage()
        Me.fraGLCode = New System.Windows.Forms.GroupBox()
        Me.grpGalralia = New System.Windows.Forms.GroupBox()
        Me.cmdTestConnection = New System.Windows.Forms.Button()
        Me.lblGalralia = New System.Windows.Forms.Label()
        Me.txtGalraliaCompanyDatabaseID = New System.Windows.Forms.TextBox()
        Me.txtCategoryLength = New System.Windows.Forms.TextBox()
        Me.txtCategory = New System.Windows.Forms.TextBox()
        Me.txtCompanyGLCode = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblGLCodeForCompany = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._tabCompany_TabPage8 = New System.Windows.Forms.TabPage()
        Me.fraUserLabel = New System.Windows.Forms.GroupBox()
        Me.fraUserDefinedLabels = New System.Windows.Forms.GroupBox()
        Me.txtUserDefinedLabel5 = New System.Windows.Forms.TextBox()
        Me.txtUserDefinedLabel4 = New System.Windows.Forms.TextBox()
        Me.txtUserDefinedLabel3 = New System.Windows.Forms.TextBox()
        Me.txtUserDefinedLabel2 = New System.Windows.Forms.TextBox()
        Me.txtUserDefinedLabel1 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tabDeclarations = New System.Windows.Forms.TabPage()
        Me.PanDeclarations = New System.Windows.Forms.Panel()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.optServicePaymentsNo = New System.Windows.Forms.RadioButton()
        Me.optServiceYes = New System.Windows.Forms.RadioButton()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Frame12 = New System.Windows.Forms.GroupBox()
        Me.optEmpPaidtoThirdPartyNo = New System.Windows.Forms.RadioButton()
        Me.optEmpPaidtoThirdPartyYes = New System.Windows.Forms.RadioButton()
        Me._Label8_0 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.optEmpOutOfUKNo = New System.Windows.Forms.RadioButton()
        Me.optEmpOutOfUKYes = New System.Windows.Forms.RadioButton()
        Me._Label6_0 = New System.Windows.Forms.Label()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.optExpensesorBenefitsNo = New System.Windows.Forms.RadioButton()
        Me.optExpensesorBenefitsYes = New System.Windows.Forms.RadioButton()
        Me._Label5_0 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.optFreeOfTaxPaymentsNo = New System.Windows.Forms.RadioButton()
        Me.optFreeOfTaxPaymentsYes = New System.Windows.Forms.RadioButton()
        Me._Label4_0 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.optP11DDue = New System.Windows.Forms.RadioButton()
        Me.optP11DNotDue = New System.Windows.Forms.RadioButton()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.panEmployee = New System.Windows.Forms.Panel()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.radEffectiveDateStartOfPayPeriod = New System.Windows.Forms.RadioButton()
        Me.radEffectiveDateDayBefore = New System.Windows.Forms.RadioButton()
        Me.radEffectiveDateStartDate = New System.Windows.Forms.RadioButton()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.cboNICodeLetter = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me._lblFormLabel_72 = New System.Windows.Forms.Label()
        Me.cboFundName = New System.Windows.Forms.ComboBox()
        Me.cboSchemeType = New System.Windows.Forms.ComboBox()
        Me._lblFormLabel_64 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.rad24to29 = New System.Windows.Forms.RadioButton()
        Me.chkIrregularPayments = New System.Windows.Forms.CheckBox()
        Me.radOther = New System.Windows.Forms.RadioButton()
        Me.rad30More = New System.Windows.Forms.RadioButton()
        Me.Rad16 = New System.Windows.Forms.RadioButton()
        Me.rad16to23 = New System.Windows.Forms.RadioButton()
        Me.fraDefaultPayFrequency = New System.Windows.Forms.GroupBox()
        Me.chkBasicPlusHolidayInUmbrellaEarnings = New System.Windows.Forms.CheckBox()
        Me.chkShowRetainedHolidayPay = New System.Windows.Forms.CheckBox()
        Me._lblFormLabel_87 = New System.Windows.Forms.Label()
        Me._lblFormLabel_86 = New System.Windows.Forms.Label()
        Me.txtRatePerHour = New System.Windows.Forms.TextBox()
        Me.txtStandardHours = New System.Windows.Forms.TextBox()
        Me.cboPayMethod = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.chkSalaried = New System.Windows.Forms.CheckBox()
        Me.cboCoCalcMeth = New System.Windows.Forms.ComboBox()
        Me.cboCoPayFreq = New System.Windows.Forms.ComboBox()
        Me.lblFromLabel = New System.Windows.Forms.Label()
        Me._lblFormLabel_25 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.chkHolidayHours = New System.Windows.Forms.CheckBox()
        Me.txtHolidayAllowance = New System.Windows.Forms.TextBox()
        Me._lblFormLabel_16 = New System.Windows.Forms.Label()
        Me._tabCompany_TabPage9 = New System.Windows.Forms.TabPage()
        Me.fraBilling = New System.Windows.Forms.GroupBox()
        Me.txtInvoiceFolder = New System.Windows.Forms.TextBox()
        Me._txtBrowseInvoiceTemplate_2 = New System.Windows.Forms.Button()
        Me.txtInvoiceScheduleTemplate = New System.Windows.Forms.TextBox()
        Me._txtBrowseInvoiceTemplate_1 = New System.Windows.Forms.Button()
        Me._txtBrowseInvoiceTemplate_0 = New System.Windows.Forms.Button()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me._Frame9_1 = New System.Windows.Forms.GroupBox()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me._txtInvoiceDetailColumn_7 = New System.Windows.Forms.TextBox()
        Me._txtInvoiceDetailColumn_1 = New System.Windows.Forms.TextBox()
        Me._txtInvoiceDetailColumn_6 = New System.Windows.Forms.TextBox()
        Me._txtInvoiceDetailColumn_5 = New System.Windows.Forms.TextBox()
        Me._txtInvoiceDetailColumn_4 = New System.Windows.Forms.TextBox()
        Me._txtInvoiceDetailColumn_3 = New System.Windows.Forms.TextBox()
        Me._txtInvoiceDetailColumn_2 = New System.Windows.Forms.TextBox()
        Me._txtInvoiceDetailColumn_0 = New System.Windows.Forms.TextBox()
        Me._lblInvoiceLayout_18 = New System.Windows.Forms.Label()
        Me._lblInvoiceLayout_6 = New System.Windows.Forms.Label()
        Me._lblInvoiceLayout_5 = New System.Windows.Forms.Label()
        Me._lblInvoiceLayout_4 = New System.Windows.Forms.Label()
        Me._lblInvoiceLayout_3 = New System.Windows.Forms.Label()
        Me._lblInvoiceLayout_2 = New System.Windows.Forms.Label()
        Me._lblInvoiceLayout_1 = New System.Windows.Forms.Label()
        Me._lblInvoiceLayout_0 = New System.Windows.Forms.Label()
        Me.txtStartRow = New System.Windows.Forms.TextBox()
        Me.txtInvoiceLines = New System.Windows.Forms.TextBox()
        Me._lblBilling_8 = New System.Windows.Forms.Label()
        Me._lblBilling_7 = New System.Windows.Forms.Label()
        Me._Frame9_0 = New System.Windows.Forms.GroupBox()
        Me._txtInvoiceLayout_19 = New System.Windows.Forms.TextBox()
        Me._txtInvoiceLayout_8 = New System.Windows.Forms.TextBox()
        Me._txtInvoiceLayout_9 = New System.Windows.Forms.TextBox()
        Me._txtInvoiceLayout_10 = New System.Windows.Forms.TextBox()
        Me._txtInvoiceLayout_11 = New System.Windows.Forms.TextBox()
        Me._txtInvoiceLayout_12 = New System.Windows.Forms.TextBox()
        Me._txtInvoiceLayout_13 = New System.Windows.Forms.TextBox()
        Me._txtInvoiceLayout_14 = New System.Windows.Forms.TextBox()
        Me._txtInvoiceLayout_15 = New System.Windows.Forms.TextBox()
        Me._txtInvoiceLayout_16 = New System.Windows.Forms.TextBox()
        Me._txtInvoiceLayout_17 = New System.Windows.Forms.TextBox()
        Me._txtInvoiceLayout_18 = New System.Windows.Forms.TextBox()
        Me._lblInvoiceLayout_19 = New System.Windows.Forms.Label()
        Me._lblInvoiceLayout_7 = New System.Windows.Forms.Label()
        Me._lblInvoiceLayout_8 = New System.Windows.Forms.Label()
        Me._lblInvoiceLayout_9 = New System.Windows.Forms.Label()
        Me._lblInvoiceLayout_10 = New System.Windows.Forms.Label()
        Me._lblInvoiceLayout_11 = New System.Windows.Forms.Label()
        Me._lblInvoiceLayout_12 = New System.Windows.Forms.Label()
        Me._lblInvoiceLayout_13 = New System.Windows.Forms.Label()
        Me._lblInvoiceLayout_14 = New System.Windows.Forms.Label()
        Me._lblInvoiceLayout_15 = New System.Windows.Forms.Label()
        Me._lblInvoiceLayout_16 = New System.Windows.Forms.Label()
        Me._lblInvoiceLayout_17 = New System.Windows.Forms.Label()
        Me.txtInvoiceTemplate = New System.Windows.Forms.TextBox()
        Me.txtPaymentTerms = New System.Windows.Forms.TextBox()
        Me.txtNextInvoiceNumber = New System.Windows.Forms.TextBox()
        Me.chkNonDisclosure = New System.Windows.Forms.CheckBox()
        Me.chkPrePrinted = New System.Windows.Forms.CheckBox()
        Me.txtAccountNo = New System.Windows.Forms.TextBox()
        Me.txtVATNo = New System.Windows.Forms.TextBox()
        Me.txtCoRegNo = New System.Windows.Forms.TextBox()
        Me._lblBilling_9 = New System.Windows.Forms.Label()
        Me._lblBilling_5 = New System.Windows.Forms.Label()
        Me._lblBilling_6 = New System.Windows.Forms.Label()
        Me._lblBilling_4 = New System.Windows.Forms.Label()
        Me._lblBilling_3 = New System.Windows.Forms.Label()
        Me._lblBilling_2 = New System.Windows.Forms.Label()
        Me._lblBilling_1 = New System.Windows.Forms.Label()
        Me._lblBilling_0 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.fraPortal = New System.Windows.Forms.GroupBox()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.cboAllowCompanyToSetRemittancePaid = New System.Windows.Forms.ComboBox()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.cboCompanyPortalAccess = New System.Windows.Forms.ComboBox()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.cboReleasePayslipToEmployee = New System.Windows.Forms.ComboBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.cboReleaseP60ToEmployee = New System.Windows.Forms.ComboBox()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.cboReleaseP45ToEmployee = New System.Windows.Forms.ComboBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.cboPrintablePayslipType = New System.Windows.Forms.ComboBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.cboEmployeeAccessLevel = New System.Windows.Forms.ComboBox()
        Me.grpCyteFen = New System.Windows.Forms.GroupBox()
        Me.chkSynchroniseWithPortal = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Frame9 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.chkDisplay = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.chkOtherReports = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.fraCalendar = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.lblBilling = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblInvoiceLayout = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.optCosting = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optMonthRepeatedType = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optSchemeType = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.txtBrowseInvoiceTemplate = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.txtCompanyAddress = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtInvoiceDetailColumn = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtInvoiceLayout = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Cachedrptabsencebypayperiod1 = New Cachedrptabsencebypayperiod()
        Me.tabCompany.SuspendLayout()
        Me._tabCompany_TabPage0.SuspendLayout()
        Me.fraGeneral.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.fraCostings.SuspendLayout()
        Me.fraHolCredits.SuspendLayout()
        Me.Frame4.SuspendLayout()
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._tabCompany_TabPage1.SuspendLayout()
        Me.fraTax.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.fraHMRCPayment.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpSplitScheme.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.fraContractorUTR.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.fraTaxDistrict.SuspendLayout()
        Me.fraAccountsOffice.SuspendLayout()
        Me.fraDefaultNIMethod.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.fraPension.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.fraProRata.SuspendLayout()
        Me.fraPayReference.SuspendLayout()
        Me.fraAlignPRPPayPeriod.SuspendLayout()
        Me.fraDefaultAEScheme.SuspendLayout()
        Me.fraAE.SuspendLayout()
        Me._tabCompany_TabPage3.SuspendLayout()
        Me.grpAcceptCalDates.SuspendLayout()
        Me.grpOtherPayFreq.SuspendLayout()
        Me._fraCalendar_0.SuspendLayout()
        Me._fraCalendar_1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.fraAEPostponement.SuspendLayout()
        Me.grpNewEmpPostpone.SuspendLayout()
        Me.grpStagingPostpone.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.fraEJPostponement.SuspendLayout()
        Me.grpEJPostpone.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.fraCompanyAELetters.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me._tabCompany_TabPage2.SuspendLayout()
        Me.fraPayments.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.grpStatutoryRecovery.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.grpBasicPayAdjustment.SuspendLayout()
        Me.fraBankDetails.SuspendLayout()
        Me.fraAutopay.SuspendLayout()
        Me._tabCompany_TabPage4.SuspendLayout()
        Me.fraReports.SuspendLayout()
        Me.grpEmailOptions.SuspendLayout()
        Me.grpEmailingReports.SuspendLayout()
        Me.fraOtherReports.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.fraPayslip.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me._tabCompany_TabPage5.SuspendLayout()
        Me.fraFBI.SuspendLayout()
        Me._tabCompany_TabPage6.SuspendLayout()
        Me.fraBureau.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me._tabCompany_TabPage7.SuspendLayout()
        Me.fraGLCode.SuspendLayout()
        Me.grpGalralia.SuspendLayout()
        Me._tabCompany_TabPage8.SuspendLayout()
        Me.fraUserLabel.SuspendLayout()
        Me.fraUserDefinedLabels.SuspendLayout()
        Me.tabDeclarations.SuspendLayout()
        Me.PanDeclarations.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Frame12.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.panEmployee.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.fraDefaultPayFrequency.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me._tabCompany_TabPage9.SuspendLayout()
        Me.fraBilling.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me._Frame9_1.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me._Frame9_0.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.fraPortal.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.grpCyteFen.SuspendLayout()
        CType(Me.Frame9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOtherReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fraCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBilling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblInvoiceLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optCosting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optMonthRepeatedType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optSchemeType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBrowseInvoiceTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCompanyAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvoiceDetailColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvoiceLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdDivDepLocGL
        '
        Me.cmdDivDepLocGL.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDivDepLocGL.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDivDepLocGL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDivDepLocGL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDivDepLocGL.Location = New System.Drawing.Point(305, 425)
        Me.cmdDivDepLocGL.Name = "cmdDivDepLocGL"
        Me.cmdDivDepLocGL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDivDepLocGL.Size = New System.Drawing.Size(113, 37)
        Me.cmdDivDepLocGL.TabIndex = 3000
        Me.cmdDivDepLocGL.Text = "D&ivision/Department /Location/GL Codes"
        Me.ToolTip1.SetToolTip(Me.cmdDivDepLocGL, "Define Divisions, Departments, Locations and GL Codes for company")
        Me.cmdDivDepLocGL.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.CausesValidation = False
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(784, 425)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(60, 37)
        Me.cmdClose.TabIndex = 3050
        Me.cmdClose.Text = "C&lose"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the form")
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.CausesValidation = False
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Enabled = False
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(652, 425)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(60, 37)
        Me.cmdDelete.TabIndex = 3030
        Me.cmdDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.cmdDelete, "Delete a company and all its related employee and pay records")
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdGLCodes
        '
        Me.cmdGLCodes.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGLCodes.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGLCodes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGLCodes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGLCodes.Location = New System.Drawing.Point(422, 425)
        Me.cmdGLCodes.Name = "cmdGLCodes"
        Me.cmdGLCodes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGLCodes.Size = New System.Drawing.Size(113, 37)
        Me.cmdGLCodes.TabIndex = 3010
        Me.cmdGLCodes.Text = "Standard &G/L Codes"
        Me.ToolTip1.SetToolTip(Me.cmdGLCodes, "Define Standard GL Codes for company")
        Me.cmdGLCodes.UseVisualStyleBackColor = False
        '
        'cmdAdditionsDeductions
        '
        Me.cmdAdditionsDeductions.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdditionsDeductions.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdditionsDeductions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdditionsDeductions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdditionsDeductions.Location = New System.Drawing.Point(175, 425)
        Me.cmdAdditionsDeductions.Name = "cmdAdditionsDeductions"
        Me.cmdAdditionsDeductions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdditionsDeductions.Size = New System.Drawing.Size(126, 37)
        Me.cmdAdditionsDeductions.TabIndex = 2390
        Me.cmdAdditionsDeductions.Text = "&Additions/Deductions"
        Me.ToolTip1.SetToolTip(Me.cmdAdditionsDeductions, "Define Company Additions and Deductions")
        Me.cmdAdditionsDeductions.UseVisualStyleBackColor = False
        '
        'cmdAddNew
        '
        Me.cmdAddNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddNew.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddNew.Location = New System.Drawing.Point(586, 425)
        Me.cmdAddNew.Name = "cmdAddNew"
        Me.cmdAddNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddNew.Size = New System.Drawing.Size(60, 37)
        Me.cmdAddNew.TabIndex = 3020
        Me.cmdAddNew.Text = "Add &New"
        Me.ToolTip1.SetToolTip(Me.cmdAddNew, "Add a new company record")
        Me.cmdAddNew.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(852, 425)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(60, 37)
        Me.cmdSave.TabIndex = 3060
        Me.cmdSave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save all changes")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdUndo
        '
        Me.cmdUndo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUndo.CausesValidation = False
        Me.cmdUndo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUndo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUndo.Location = New System.Drawing.Point(720, 425)
        Me.cmdUndo.Name = "cmdUndo"
        Me.cmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
        InitializeComponentPart9()
        InitializeComponentPart10()
        InitializeComponentPart11()
        InitializeComponentPart12()
        InitializeComponentPart13()
    End Sub
#End Region
End Class
