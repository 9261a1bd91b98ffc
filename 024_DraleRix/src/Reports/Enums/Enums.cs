using System.ComponentModel;

namespace DraleRix.Reports.Enums
{
    public enum AutoEnrolmentLetterType
    {
        /// <summary>
        /// Values start at 1 with no zero member, so default(AutoEnrolmentLetterType) is 0, which
        /// has no name.
        /// </summary>
        AutoEnrolmentLetter = 1,
        AutoEnrolmentInsert = 2,
        NonEnrolmentLetter = 3,
        PostponementLetter = 4,
        AllLetters = 5,

        // This is used solely in the LetterManager to combine the 2 desktop values. 
        // It's a different integer as it's text not flags.
        AutoEnrolmentLetterAndInsert = 6, 

    }
        
    /// <summary>
    /// Values are written in hex up to 0x91 and in decimal after, and they are not in ascending
    /// order in the source. EmployeeList is 0x45, which is 69. The number is the identity of a
    /// report, so when adding one, check that its value is not already used anywhere in this list.
    /// </summary>
    public enum Report
    {
        // Global Reports
        /// <summary>
        /// Supplies Company Details.
        /// </summary>
        CompanyDetails = 0x1,

        /// <summary>
        /// Supplies Division Details.
        /// </summary>
        DivisionsList = 0x2,

        /// <summary>
        /// Supplies Locations Details.
        /// </summary>
        LocationsList = 0x3,

        /// <summary>
        /// Supplies Department Details.
        /// </summary>
        DepartmentsList = 0x4,

        /// <summary>
        /// Supplies details of Payments i.e Additions and Deductions.
        /// </summary>
        PaymentsandDeductionsList = 0x5,

        /// <summary>
        /// Forms for New Employees.
        /// </summary>
        NewEmployeeForm = 0x6,

        /// <summary>
        /// Contains 2 up to 3 A4 size Sheets with all the Payroll information for the Employee.
        /// </summary>
        EmployeeRecordCard = 0x7,


        /// <summary>
        /// Supplies an Employee Status report which can be selected by various options.
        /// </summary>
        EmployeeStatus = 0x8,

        /// <summary>
        /// Supplies details of all Employees according to selected entries.
        /// </summary>
        EmployeeList = 0x45,

        /// <summary>
        /// Supplies all the requirements ofn an employers P11.
        /// </summary>
        P11NIDeductionSheet = 0xA,

        /// <summary>
        /// Supplies details of an Employees Tax Deductions.
        /// </summary>
        P11TaxDeductionSheet = 0xB,

        /// <summary>
        /// Supplies a P11 Summary Sheet.
        /// </summary>
        P11SummarySheet = 0xC,

        /// <summary>
        /// Supplies details off all calculations made for a Pay Period.
        /// </summary>
        CalculationAuditReport = 0xD,

        /// <summary>
        /// Values are explicit, so this member can be moved without changing any number.
        /// </summary>
        TaxCreditsReport = 0xE,

        /// <summary>
        /// Supplies details of all Payslips which have been QC Checked for a Pay Period. This Report uses Crystal reports pagination abilioty in order to specify that each
        /// Payslip should be printed on a new page.
        /// </summary>
        PayslipQC01 = 0xF,

        /// <summary>
        /// Supplies details of all employees.
        /// </summary>
        PayrollLabels = 0x10,

        /// <summary>
        /// Supplies all Cash Receipts.
        /// </summary>
        CashReceiptList = 0x11,

        /// <summary>
        /// Supplies details of all Cheques which have been made out for a Pay Period.
        /// </summary>
        ChequeList = 0x14,

        /// <summary>
        /// Supplies details of all Bank Gyros which have been made out for a Pay Period.
        /// </summary>
        BankGiros = 0x15,

        /// <summary>
        /// Supplies details of all Bank Gyros which have been made out for a Pay Period.
        /// </summary>
        BankGiroList = 0x16,

        /// <summary>
        /// Supplies a list of all Automated payfiles for a Pay Period.
        /// </summary>
        AutopaySubmission = 0x17,

        /// <summary>
        /// Supplies a list of BACS for a Pay Period.
        /// </summary>
        BACSFileListing = 0x18,

        /// <summary>
        /// Supplies a list of an Employees Salary and Company Bank details.of a Pay Period.
        /// </summary>
        BOBSList = 0x19,

        /// <summary>
        /// 0x1A is 26 and 0x1B is 27.
        /// </summary>
        CoinAnalysis = 0x1A,

        PayrollSummary = 0x1B,

        /// <summary>
        /// Supplies a breakdown of Additions and Deductions.
        /// </summary>
        AdditionsDeductionsAnalysis = 0x1C,

        /// <summary>
        /// 0x1D is 29.
        /// </summary>
        GLReport = 0x1D,

        /// <summary>
        /// Supplies a list of all Pension Transactions for a Pay Period.
        /// </summary>
        PensionsAnalysis = 0x1E,

        /// <summary>
        /// Supplies details and Prints the Employers Copy of an Employee's P14 Tax Figures for a years or long service gratuity payment section.
        /// </summary>
        P14P60s = 0x1F,

        /// <summary>
        /// Supplies details and Prints the Employees Copy of an Employee's P60 Tax Figures for a years or long service gratuity payment section.
        /// </summary>
        P35ContinuationSheet = 0x20,

        /// <summary>
        /// 0x21 to 0x28 are 33 to 40.
        /// </summary>
        P45 = 0x21, 
        PayrollStatus = 0x22, 
        SecurityPayslipDotMatrixQC33 = 0x23, 
        FaxpayList = 0x24, 
        TelepayList = 0x25, 
        AddressPayslipQC11 = 0x26, 
        PressureSealPayslip = 0x27, 
        PensionSchemeTypes = 0x28, 
        
        /// <summary>
        /// 0x29 is 41 and 0x2A is 42.
        /// </summary>
        P45CalculationAuditReport = 0x29, 
        CalculationAuditReport2001 = 0x2A, 

        /// <summary>
        /// 0x2B to 0x2D are 43 to 45.
        /// </summary>
        Rates = 0x2B, 
        PayRates = 0x2C, 
        Payflow = 0x2D, 

        DetailedDecBalance = 0x2E, 
        DecBalanceSummary = 0x2F, 

        /// <summary>
        /// 0x30 is 48.
        /// </summary>
        UserPrivileges = 0x30, 
        PaymentSummary = 0x31,
        Anomalies = 0x32,
        
        /// <summary>
        /// 0x33 to 0x35 are 51 to 53.
        /// </summary>
        HOLIDAY = 0x33,
        BulkPayAmendmentAuditreport = 0x34,
        HolidayMaintenanceAuditreport = 0x35,

        CynetecPayslip = 0x36,
        TaxCodeUpliftAuditReport = 0x37,
        /// <summary>
        /// 0x39 is 57; the decimal numbers continue from 58.
        /// </summary>
        DetailedAEO = 0x39,  
        AEOSummary = 58,

        AuditTrail = 59,

        PensionDetails = 60,
        PensionSummaryYTD = 61,

        ImportAnomaly = 62,
        BatchSummary = 63,
        PayslipSummary = 64,
        ReconciliationReport = 65,
        GLExport = 66,
        AutomatedPaymentList = 67,
        AutoPayList = 68,
        /// <summary>
        /// 69 is not free here: EmployeeList uses it as 0x45.
        /// </summary>
        BACSAuthorisation = 70,
        HolidayCredits = 71,
        AverageHours = 72,
        DepartmentCostingSummary = 73,
        DepartmentCostingTotals = 74,
        EmployeeCostingSummary = 75,
        EmployeeNotesReport = 76,
        PayrollLabels38mm = 77,
        
        EmployeeCostingDetails = 78,
        EmployeeAbsence = 79,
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
        EmployeeAddressList = 90,
        P60 = 91,
        SageStyleSecurityDotMatrixSE33 = 92,
        SageStyleAddressDotMatrixSE37 = 93,
        DepartmentCostReport = 94,
        P45TaxNIYeartoDate = 95,
        EmployeeDetailsList = 96,
        HolidayCreditSummary = 97,
        TaxCreditDetails = 98,
        NewEmployees = 99,
        PayHistory = 100,
        TaxYTD = 101,
        /// <summary>
        /// 144 and 147 sit among values near 100 in the source; the number alone sets them.
        /// </summary>
        FundingDeductionsandPayments = 144,
        GLCode = 147,

        /// <summary>
        /// Supplies a report showing NI Contributions for a period of time.
        /// </summary>
        NIYTD = 102,

        PensionYTD = 103,
        TaxCreditsandStudentLoanYTD = 104,
        PaymentsList = 105,
        CompanyList = 106,
        MasterMailer = 107,
        IRBACS = 108,
        P35Details = 109,
        EOYStatus = 110,
        P38ADetails = 111,
        P38AStatus = 112,
        EmployeeEmail = 113,
        MultiPeriodPayslip = 114,
        P45Part1StatusReport = 115,
        P45Part3StatusReport = 116,
        P46StatusReport = 117,
        UserDefinedLabels = 118,
        WNUStatusReport = 119,
        CustomMonthlyPayslip = 120,
        AuditCompanyImport = 121,
        P60PressureSeal = 122,
        SelfSealPayslipMailerQC21 = 123,
        P38ADeclaration = 124,
        FBIResponseMessages = 125,
        /// <summary>
        /// 0x7F to 0x85 are 127 to 133, following 125.
        /// </summary>
        CISMonthlyReturn = 0x7F,
        SubcontractorDetails = 0x80,
        CISMonthlyReturnStatusReport = 0x81,
        CISVerificationStatusReport = 0x82,
        JobCosting = 0x83,
        CISDeclarations = 0x84,
        CISDeductionStatements = 0x85,

       /// <summary>
       /// 0x86 to 0x8F are 134 to 143.
       /// </summary>
       PressureSeal12X377SZ = 0x86,
        PayslipCheque = 0x87,
        Retention = 0x88, 
        RetentionSummary = 0x89, 
        RetentionDetail = 0x8A, 
        UmbrellaPayslip = 0x8B, 
        TaxCodeException = 0x8C,

        SalaryException = 0x8D, 
        NICodeException = 0x8E, 
        PayException = 0x8F, 
        
        /// <summary>
        /// 0x91 is 145.
        /// </summary>
        P46 = 0x91,

        // Company Reports
        GlobalCompanyList = 146, 
        NewEmployeesRecordCard = 150, 
        LeaverEmployeesRecordCard = 151, 
        MessageReceiptUnmatchedCompany = 152, 
        MessageReceiptAnomalybyCompany = 153, 
        MessageReceiptP6 = 154, 
        MessageReceiptP9 = 155, 
        MessageReceiptStudentLoan1 = 156, 
        MessageReceiptStudentLoan2 = 157, 
        MessageReceiptNotifications = 158,



        // New Payroll Reports and Payslips
        CypherSealPayslip = 159, 
        PayslipsNotEmailed = 160, 
        P60HandSealPS60 = 161, 
        P60PressureSealPS66  = 162, 
        P45PlainPaper = 163, 
        P46ExPat = 164, 
        P46ExPatStatus = 165, 
        NINumberException = 166, 
        PayslipFanfold10x6 = 167, 
        StartDocumentnotReceived = 168, 

        P46PensionStatus = 169, 

        /// <summary>
        /// 148 and 149 fill the gap between GLCode 147 and 150.
        /// </summary>
        BulkEmployeeAdditionDeductionAudit = 148, 
        PayslipCL95 = 149, 

        EmployerLiability = 170,
        MachineSealPayslipMailerQC99 = 171, 
        ElectronicP60 = 172, 
        PDVChanges = 173, 
        EmployercopyofEOYdetailsfiledonline = 174, 

        /// <summary>
        /// 175 to 177 are not used.
        /// </summary>
        CMECDEOReport = 178, 
        LeaversEmployeeRecordCardList = 179, 
        PaymentstoHMRC = 180, 
        RTIDataCheck = 181, 
        RTIFPSStatusReport = 182, 
        RTIEPSStatusReport = 183,
        SageSelfSealMailer = 184, 
        Umbrella2 = 185, 
        QuarterlytaxReport = 186, 
        
        // Message Audit Log
        RTILogReport = 187,
        
        SageJournalExport = 188,

        AutoEnrolementHistory = 189,

        HMRCPaymentsExport = 190,

        RTIFPSSubmissions = 191,

        RTIEPSSubmissions = 192,
        
        RTIEPSPayrollStatus =193,
        NVRStatus = 194,
        BoxedSageSelfSealPayslip = 195,


        #region autoenrolmentreports

        /// <summary>
        /// 196 and 199 are not used. EOYDeclaration is 198 and sits in a later region.
        /// </summary>
        AutoEnrolmentGeneralNoticeA = 204,
        AutoEnrolmentLetter1Postponement = 205,
        AutoEnrolmentLetter216thBirthday = 206,
         MeritPayslip = 207,
        AutoEnrolmentLetter1NoPostponement = 208,

        AutoEnrolmentActivityHistory = 209,
        #endregion

        #region EOY Validation Report.

        /// <summary>
        /// Regions group members for reading only. Values inside a region are not contiguous.
        /// </summary>
        EOYDeclaration = 198,
        AutoEnrolmentLetter2NoPostponement = 210,
        AutoEnrolmentLetter3NoPostponement = 211,
        AutoEnrolmentLetter4 = 212,
        AutoEnrolmentCostAnalysis = 213,
        EOYDeclarationStatus = 214,

        #endregion

        EmployeePayAdvice = 215,
        RTIFPSSubmissionDetail = 216,
        SMPForecast = 197,
        EYUReport = 200,
        IrregularPaymentReport = 201,
        EnrolmentStagingList = 202,
        EnrolmentEmployeeAssessment = 203,
        Invoice = 217,
        /// <summary>
        /// 2001 is outside the range of the other reports and equals ReportID.HMRCRemittance.
        /// </summary>
        HMRCP32Report = 2001,
        /// <summary>
        /// 218 comes after Invoice 217 by value, even though it is written after 2001.
        /// </summary>
        PaySpreadsheet = 218
    }

    /// <summary>
    /// Specifies in what category we find the report.
    /// </summary>
    public enum ReportCategory
    {
        /// <summary>
        /// No Report Category supplied.
        /// </summary>
        None = 0x0,

        /// <summary>
        /// Supplies a list of employee oriented reports.
        /// </summary>
        EmployeeReport = 0x1,

        /// <summary>
        /// Supplies a list of Company oriented reports.
        /// </summary>
        CompanyReport = 2,

        /// <summary>
        /// Supplies a list of Pay Period oriented report.
        /// </summary>
        PayPeriodReport = 3,

        /// <summary>
        /// Supplies a list of Reports for RTI.
        /// </summary>
        RTIReport = 4,

        /// <summary>
        /// Supplies a list of Reports for Auto enrolment.
        /// </summary>
        AutoEnrolmentReport = 5, 
        
        /// <summary>
        /// Supplies a list of PRO payroll reports.
        /// </summary>
        ProReport = 6,

        /// <summary>
        /// Supplies a list of Payslip Reports.
        /// </summary>
        Payslips = 7
    }

    public enum ReportType
    {
        /// <summary>
        /// No Report Type specified.
        /// </summary>
        None = 0x0,

        /// <summary>
        /// All Report Type specified.
        /// </summary>
        All = 0x1,

        /// <summary>
        /// Company Report Type specified.
        /// </summary>
        Company = 2,

        /// <summary>
        /// Employee Report Type specified.
        /// </summary>
        Employee = 3,

        /// <summary>
        /// Global Report Type specified.
        /// </summary>
        Global = 4,
    }

    public enum ReportID
    {
        /// <summary>
        /// The 1001 to 1004 letter IDs are AutoEnrolmentLetterType 1 to 4 plus 1000.
        /// </summary>
        HMRCRemittance = 2001,
        AutoEnrolmentLetter = 1001,
        AutoEnrolmentInsert= 1002,
        NonEnrolmentLetter =1003,
        PostponementLetter = 1004
    }

    /// <summary>
    /// Specifies the Report Actuation required.
    /// </summary>
    public enum ReportAction
    {
        /// <summary>
        /// Email is 1 and Portal is 2, the reverse of SendMethod, so do not cast between them.
        /// </summary>
        None = 0,
        Email = 1,
        Portal = 2,
        Export = 3,
        Print = 4,
        PrintPreview = 5,
        EmailCompany = 6,
        EmailEmployee = 7
    }

    public enum ReportEngine
    { 
        /// <summary>
        /// CrystalReports is 0 and is the default engine.
        /// </summary>
        CrystalReports,
        SSRS,
        SSRSNew
    }
}
