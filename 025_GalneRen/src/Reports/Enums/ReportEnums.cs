/*
 * Numeric codes for reporting: which engine renders a report, its scope, category and the action
 * taken on it, the numbered catalogue of reports, report IDs for letters and payslip layouts,
 * auto-enrolment letter types and payslip layout types. Report mixes explicit values with implicit
 * ones, so its numbers are not in line order and leave gaps that no member names. ReportID and
 * ReportPayslipType fix every value explicitly.
 */
namespace GalneRen.Reports.Enums
{
    /// <summary>
    /// CrystalReports is 0, so an unset engine reads as CrystalReports.
    /// </summary>
    public enum ReportEngine
    {
        CrystalReports,
        SSRS,
        SSRSNew

    }

    /// <summary>
    /// All (1) is its own value beside Company, Employee and Global, 2 to 4.
    /// </summary>
    public enum ReportType
    {
        None,
        All,
        Company,
        Employee,
        Global

    }


    public enum ReportSelectionType
    {
        None,
        PayPeriod

    }

    /// <summary>
    /// None is 0; RTF, the last action, is 8.
    /// </summary>
    public enum ReportAction
    {
        None ,
        Email ,
        Portal ,
        Export ,
        Print ,
        PrintPreview ,
        EmailCompany ,
        EmailEmployee ,
        RTF

    }
    /// <summary>
    /// A member without a value takes the one above it plus one, wherever that member sits:
    /// DivisionsList is 2 after CompanyDetails 1, and EmployeeStatus reaches 8.
    /// </summary>
    public enum Report
    {
        CompanyDetails = 1,
        DivisionsList,
        LocationsList,
        DepartmentsList,
        PaymentsandDeductionsList,
        NewEmployeeForm,
        EmployeeRecordCard,
        EmployeeStatus,
        /// <summary>
        /// Restarts at 10, so nothing between EmployeeStatus (8) and this report is 9.
        /// </summary>
        P11NIDeductionSheet = 10,
        P11TaxDeductionSheet = 11,
        P11SummarySheet = 12,
        CalculationAuditReport,
        TaxCreditsReport,
        PayslipQC01,
        PayrollLabels = 16,
        CashReceiptList = 17,
        /// <summary>
        /// 18 and 19 go unused: CashReceiptList is 17 and the count resumes here at 20.
        /// </summary>
        ChequeList = 20,
        BankGiros = 21,
        BankGiroList = 22, 
        AutopaySubmission = 23,
        BACSFileListing = 24,
        BOBSList = 25,
        /// <summary>
        /// Implicit, so 26, one past BOBSList.
        /// </summary>
        CoinAnalysis ,
        PayrollSummary = 27,
        AdditionsDeductionsAnalysis = 28,
        GLReport ,
        PensionsAnalysis,
        P14P60s,
        P35ContinuationSheet,
        P45,
        PayrollStatus,
        SecurityPayslipDotMatrixQC33,
        FaxpayList = 36,
        TelepayList = 37,
        AddressPayslipQC11,
        PressureSealPayslip,
        PensionSchemeTypes,
        P45CalculationAuditReport,
        CalculationAuditReport2001 = 42,
        Rates ,
        PayRates ,
        Payflow ,
        DetailedDecBalance = 46,
        DecBalanceSummary = 47,
        UserPrivileges = 48,
        PaymentSummary ,
        Anomalies,
        HOLIDAY,
        BulkPayAmendmentAuditreport,
        HolidayMaintenanceAuditreport,
        CynetecPayslip,
        TaxCodeUpliftAuditReport,
        /// <summary>
        /// Nothing takes 56; TaxCodeUpliftAuditReport above is 55.
        /// </summary>
        DetailedAEO = 57,
        AEOSummary = 58,
        AuditTrail,
        PensionDetails,
        PensionSummaryYTD,
        ImportAnomaly,
        BatchSummary,
        PayslipSummary,
        ReconciliationReport,
        GLExport,
        AutomatedPaymentList,
        AutoPayList = 68,
        EmployeeList ,
        BACSAuthorisation = 70,
        HolidayCredits = 71,
        AverageHours ,
        DepartmentCostingSummary,
        DepartmentCostingTotals,
        EmployeeCostingSummary,
        EmployeeNotesReport,
        PayrollLabels38mm,  //SLA
        EmployeeCostingDetails = 78,
        EmployeeAbsence,
        TaxNIYearToDate = 80,
        StatutoryYearToDate = 81,
        HMRCRemittanceAdvice = 82,
        PressureSealPayslipOPHZ = 83,
        EmployeeAbsenceByType = 84,
        AbsenceByPayPeriod = 85,
        PensionSummary = 86,
        CompanyDivDepLoc = 87,
        DetailedHolidayCredits = 88,
        EOYValidation = 89,
        EmployeeAddressList = 90, //**2
        P60 = 91,
        SageStyleSecurityDotMatrixSE33,
        SageStyleAddressDotMatrixSE37,
        DepartmentCostReport,
        P45TaxNIYeartoDate = 95,
        EmployeeDetailsList = 96,
        HolidayCreditSummary = 97,
        TaxCreditDetails = 98,
        NewEmployees = 99,
        PayHistory = 100,
        TaxYTD = 101,
        NIYTD,
        PensionYTD,
        TaxCreditsandStudentLoanYTD,
        /// <summary>
        /// Breaks the run: TaxCreditsandStudentLoanYTD above is 104, this is 144 and GLCode 147,
        /// then PaymentsList goes back to 105 and the implicit members after it count on from
        /// there, so MasterMailer is 107 and P35Details 109.
        /// </summary>
        FundingDeductionsandPayments = 144,
        GLCode = 147,
        PaymentsList = 105,
        CompanyList = 106,//**3 New
        MasterMailer,
        IRBACS,
        P35Details,
        EOYStatus = 110, //** 4 New
        P38ADetails = 111,
        P38AStatus = 112,
        EmployeeEmail = 113,//**5 New
        MultiPeriodPayslip = 114,
        P45Part1StatusReport,
        P45Part3StatusReport = 116,
        P46StatusReport,
        UserDefinedLabels,
        WNUStatusReport,
        CustomMonthlyPayslip,
        AuditCompanyImport,
        P60PressureSeal,
        SelfSealPayslipMailerQC21,
        P38ADeclaration = 124,
        FBIResponseMessages = 125,//**6 New       
        /// <summary>
        /// 126 goes unused; FBIResponseMessages above is 125.
        /// </summary>
        CISMonthlyReturn = 127, //**8New added missing numeration
        SubcontractorDetails = 128,
        CISMonthlyReturnStatusReport = 129,
        CISVerificationStatusReport = 130,
        JobCosting = 131, //**7New
        CISDeclarations = 132,
        CISDeductionStatements = 133,
        PressureSeal12X377SZ = 134,
        PayslipCheque = 135,
        Retention = 136, //**8 New
        RetentionSummary = 137,
        RetentionDetail = 138,
        UmbrellaPayslip = 139,
        TaxCodeException = 140,//**9 New
        SalaryException = 141,//**9 New
        NICodeException = 142,//**9 New
        PayException = 143,//**9 New
        P46 = 145,
        /// <summary>
        /// Implicit, so 146, between P46 (145) and GLCode (147) declared far above.
        /// </summary>
        GlobalCompanyList ,  
        BulkEmployeeAdditionDeductionAudit = 148,
        PayslipCL95 = 149 ,
        NewEmployeesRecordCard = 150,
        LeaverEmployeesRecordCard = 151,
        /// <summary>
        /// The MessageReceipt members run 152 to 158, after LeaverEmployeesRecordCard 151, and
        /// CypherSealPayslip picks up at 159.
        /// </summary>
        MessageReceiptUnmatchedCompany ,
        MessageReceiptAnomalybyCompany ,
        MessageReceiptP6             ,
        MessageReceiptP9            ,
        MessageReceiptStudentLoan1 ,
        MessageReceiptStudentLoan2 ,
        MessageReceiptNotifications ,
        CypherSealPayslip = 159, //**10 New
        PayslipsNotEmailed = 160, //**11 New
        P60HandSealPS60  = 161 ,//**12 New
        P60PressureSealPS66 = 162 ,//**12 New
        P45PlainPaper = 163 , //**13 New
        P46ExPat = 164 , //**14 New
        P46ExPatStatus = 165 , //**15 New
        NINumberException = 166 , //**15 New
        PayslipFanfold10x6 = 167 , //**10
        StartDocumentnotReceived  =168, //**16 New
        P46PensionStatus = 169, //**17 New
        EmployerLiability = 170, //**18 New
        MachineSealPayslipMailerQC99 = 171,//**19
        ElectronicP60 = 172, //**20 New        
        PDVChanges = 173 ,//**21 New
        EmployercopyofEOYdetailsfiledonline = 174 ,//**22 New
        SE33 = 176, //**23
        CMECDEOReport = 178, //**24 CMECDEOGender report
        LeaversEmployeeRecordCardList = 179,
        PaymentstoHMRC = 180, //**25 New new report added to show the pymentHMRC for payroll month
        RTIDataCheck = 181,//**26 New
        RTIFPSStatusReport = 182,
        RTIEPSStatusReport = 183,
        SageSelfSealMailer = 184, //**27
        Umbrella2 = 185, //**28
        QuarterlytaxReport = 186, //**29 New
        RTILogReport = 187,//**30 New
            

        //SSRS REPORTS

        SageJournalExport = 188, //795
        AutoEnrolementHistory = 189, //903
        HMRCPaymentsExport = 190,
        RTIFPSSubmissions = 191, //959
        RTIEPSSubmissions = 192, //958
        RTIEPSPayrollStatus = 193, //960
        NVRStatus = 194, //2223
        BoxedSageSelfSealPayslip = 195, //2332
        SMPForecast = 197, //2180
        EOYDeclaration = 198,//2481
        EYUReport = 200,//2476
        IrregularPaymentReport = 201,//990
        EnrolmentStagingList = 202, //906
        EnrolmentEmployeeAssessment = 203,//907

        /// <summary>
        /// These letters take 204, 205, 206, 208, 210, 211 and 212; 209 goes to
        /// AutoEnrolmentActivityHistory below and 207 to MeritPayslip near the end, so value order
        /// differs from line order.
        /// </summary>
        AutoEnrolmentGeneralNoticeA = 204, //908 //001
        AutoEnrolmentLetter1Postponement = 205, //908 //002
        AutoEnrolmentLetter216thBirthday = 206, //908 //003
        AutoEnrolmentLetter1NoPostponement = 208, //908 //004
        AutoEnrolmentLetter2NoPostponement = 210, //908 //005
        AutoEnrolmentLetter3NoPostponement = 211, //908 //006
        AutoEnrolmentLetter4 = 212, //908 //007
        AutoEnrolmentActivityHistory = 209,
        AutoEnrolmentCostAnalysis = 213, //909
        EOYDeclarationStatus = 214,//2481
        EmployeePayAdvice = 215, //2229
        RTIFPSSubmissionDetail = 216,//961 RTISubmissionDetail
        Invoice = 217, //201415-24
        /// <summary>
        /// Counts on from Invoice 217: PaySpreadsheet is 218 and the run ends with
        /// ElectronicMailerMonthly at 227.
        /// </summary>
        PaySpreadsheet , //1496 Output a summary of pay in a csv file ready to be used in excel
        PressureSealPayslipHZ35,
        P45PayrollStatus2021,
        P46PayrollStatus2021,
        P60AbbreviateScheme,
        SageStyleSecurityWindowSE330,
        SageStyleSecurityWindowNoCompany,
        SageStyleAddressDotMatrixSE370,
        StartupEmployeeHoldingList,
        ElectronicMailerMonthly,

        /// <summary>
        /// Explicit 207, below the run above it, fills the slot between the auto-enrolment letters
        /// at 206 and 208.
        /// </summary>
        MeritPayslip = 207,

        /// <summary>
        /// 2001, far past the rest and the same number as ReportID.HMRCRemittance.
        /// </summary>
        HMRCP32Report = 2001, //1377
    
    }

    /// <summary>
    /// None is 0 and Payslips, the last, is 7.
    /// </summary>
    public enum ReportCategory
    {
        None,
        EmployeeReport,
        CompanyReport,
        PayPeriodReport,
        RTIReport ,
        AutoEnrolmentReport,
        ProReport ,
        Payslips 

    }
		
	/// <summary>
	/// Fixed values in bands: the letters at 1001 to 1004, HMRCRemittance at 2001 and payslip
	/// layouts at 3001 to 3024; no ID is 0, so default(ReportID) names no member.
	/// </summary>
	public enum ReportID
    {
         HMRCRemittance = 2001,
         /// <summary>
         /// Each letter ID is 1000 plus the AutoEnrolmentLetterType value of the same name, from
         /// AutoEnrolmentLetter (1001, 1) to PostponementLetter (1004, 4).
         /// </summary>
         AutoEnrolmentLetter = 1001,
         AutoEnrolmentInsert = 1002,
         NonEnrolmentLetter = 1003,
         PostponementLetter = 1004,
         /// <summary>
         /// Through PayslipTerminatedStaffEnhancedSplitV2 each ID is 2977 more than the
         /// ReportPayslipType value of the matching layout, as StaffBasic 24 gives 3001;
         /// ReportPayslipType has no TerminatedStaffContract to match 3019, so from
         /// PayslipTerminatedAdvisorBasicV2 (3020, TerminatedAdvisorBasic 42) the difference is
         /// 2978.
         /// </summary>
         PayslipStaffBasicV2 = 3001,
         PayslipStaffStandardV2 = 3002,
         PayslipStaffStandardSplitV2 = 3003,
         PayslipStaffEnhancedV2 = 3004,
         PayslipStaffEnhancedSplitV2 = 3005,
         PayslipStaffContractV2 = 3006,
         PayslipAdvisorBasicV2 = 3007,
         PayslipAdvisorStandardV2 = 3008,
         PayslipAdvisorStandardSplitV2 = 3009,
         PayslipAdvisorEnhancedV2 = 3010,
         PayslipAdvisorEnhancedSplitV2 = 3011,
         PayslipAdvisorContractV2 = 3012,
         PayslipAdvisorContractLightV2 = 3013,
         PayslipTerminatedStaffBasicV2 = 3014,
         PayslipTerminatedStaffStandardV2 = 3015,
         PayslipTerminatedStaffStandardSplitV2 = 3016,
         PayslipTerminatedStaffEnhancedV2 = 3017,
         PayslipTerminatedStaffEnhancedSplitV2 = 3018,
         PayslipTerminatedStaffContractV2 = 3019,
         PayslipTerminatedAdvisorBasicV2 = 3020,
         PayslipTerminatedAdvisorStandardV2 = 3021,
         PayslipTerminatedAdvisorStandardSplitV2 = 3022,
         PayslipTerminatedAdvisorEnhancedV2 = 3023,
         PayslipTerminatedAdvisorEnhancedSplitV2 = 3024
       

    }

    /// <summary>
    /// Counts from 1 to AutoEnrolmentLetterAndInsert (6), so no member is 0 and
    /// default(AutoEnrolmentLetterType) names none.
    /// </summary>
    public enum AutoEnrolmentLetterType
    {
        AutoEnrolmentLetter = 1,
        AutoEnrolmentInsert,
        NonEnrolmentLetter,
        PostponementLetter,
        AllLetters,
        AutoEnrolmentLetterAndInsert
    }

    /// <summary>
    /// Every value is explicit, so reordering lines doesn't change numbers.
    /// </summary>
    public enum ReportPayslipType 
    {
        Payslip = 0,
        Address = 1,
        Security = 2,
        PressureSealQC33 = 3,
        PressureSealOPHZ1 = 4,
        SageSecurity = 5,
        SageAddress = 6,
        EmployeePayAdvice = 7,
        Mailer = 8,
        SelfSeal = 9,
        CeridianPayslip = 10,
        PayslipCheque = 11,
        MultiPeriod = 12,
        JSAMonthly = 13,
        UmbrellaPayslip = 14,
        PayslipCL95 = 15,
        CypherSeal  = 16,
        Fanfold  = 17,
        PayslipTALMEVIK  = 18,
        Machine = 19,
        SageSelfSeal  =20,
        BoxedSageSelfSeal = 21,
        Umbrella2 = 22,
        Merit = 23,
        /// <summary>
        /// NotSet is -1 and sits among the layouts without moving their numbers;
        /// default(ReportPayslipType) is Payslip (0), not NotSet.
        /// </summary>
        NotSet = -1,
        /// <summary>
        /// The staff, advisor and terminated layouts run 24 to 46 in line order.
        /// </summary>
        StaffBasic = 24,
        StaffStandard = 25,
        StaffStandardSplit = 26,
        StaffEnhanced = 27,
        StaffEnhancedSplit = 28,
        StaffContract = 29,
        AdvisorBasic = 30,
        AdvisorStandard = 31,
        AdvisorStandardSplit = 32,
        AdvisorEnhanced = 33,
        AdvisorEnhancedSplit = 34,
        AdvisorContract = 35,
        AdvisorContractLight = 36,
        TerminatedStaffBasic = 37,
        TerminatedStaffStandard = 38,
        TerminatedStaffStandardSplit = 39,
        TerminatedStaffEnhanced = 40,
        TerminatedStaffEnhancedSplit = 41,
        TerminatedAdvisorBasic = 42,
        TerminatedAdvisorStandard = 43,
        TerminatedAdvisorStandardSplit = 44,
        TerminatedAdvisorEnhanced = 45,
        TerminatedAdvisorEnhancedSplit = 46
    }
}
