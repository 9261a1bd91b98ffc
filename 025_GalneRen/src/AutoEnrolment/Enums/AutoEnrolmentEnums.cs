namespace GalneRen.AutoEnrolment.Enums
{
    /// <summary>
    /// The texts are in AutoEnrolment.Constants.PRPDefinition.
    /// </summary>
    public enum PRPDefinition
    {
        none,
        PayPeriod,
        TaxPeriod
    }

    /// <summary>
    /// How a company's pay reference period is set (lngenmPayPeriodPRPType): on the tax period, on
    /// the pay period's own dates, or ending on the pay date. All and Highest are the company
    /// import's choice between every pay frequency and the highest one.
    /// </summary>
    public enum PayPeriodPRPType
    {
        TaxPeriod = 0,
        PayPeriod = 1,
        PRPisPayDate = 2,
        All = 3,
        Highest = 4
    }

    /// <summary>
    /// The texts are in Pensions.Constants.AEHealthCheckAreas.
    /// </summary>
    public enum AEHealthCheckArea
    {
        AEPensionActive,
        Enrolment,
        ContractualEnrolment,
        DBTransitionalPeriod,
        Postponement,
        PensionEndDate,
        OptingOut,
        PostponementAfterEnrolment,
        DuplicateEnrolment
    }

    public enum AutoEnrolmentCategory
    {
        NotYetAssessed,
        EntitledWorker,
        NonEligibleJobholder,
        EligibleJobholder,
        DOBMissing,
        Worker
    }

    /// <summary>
    /// The texts are in AutoEnrolment.Constants.OptInStatus.
    /// </summary>
    public enum OptInStatus
    {
        NotOptedIn,
        OptInThisPeriod,
        OptInPreviousPeriod
    }

    /// <summary>
    /// The texts are in AutoEnrolment.Constants.AEPensionType.
    /// </summary>
    public enum AEPensionType
    {
        None,
        OccupationalPension,
        PersonalPension
    }

    /// <summary>
    /// The texts are in AutoEnrolment.Constants.PensionSchemeType.
    /// </summary>
    public enum PensionSchemeType
    {
        None,
        Occupational,
        Personal
    }

    /// <summary>
    /// Auto-enrolment activity records; the texts are in AutoEnrolment.Constants.AutoEnrolmentActivity.
    /// </summary>
    public enum Activities
    {
        EmployeeAutoEnrolled,
        EmployeeAutoEnrolledAge22,
        EnrolmentOccurredAfterOptIn,
        EmpInQualifyingSchemePriorToStaging,
        DBTransitionalPeriodApplied,
        PostponementApplied,
        PensionContributionsEnded,
        EmployeeOptedOutofAutoEnrolment,
        EmployeeAssessedAsNonEligibleJobholder,
        EmployeeAssessedasEntitledWorker,
        EmployeeContractuallyEnrolled,
        EnrolledAfterCeasedQualifyingScheme,
        EnrolledOnThreeYearAnniversary,
        EmployeeAssessedAsWorker,
        EmployeeReenrolled,
        RemovedActiveMember,
        TerminatedMember,
        Opt_Out,
        Opt_In,
        Failed,
        Not_SSAS_Relevant,
        First_Declaration_Of_Compliance,
        Re_Declaration_Of_Compliance,
        Cease,
        Triggered,
        Re_Triggered,
        Contacted,
        Error,
        Discrepancy,
        SystemProcessingOptedOut,
        PostponementPeriodCompleted,
        OptInRefused,
        UncheckedRA
    }

    /// <summary>
    /// tblEmployee.lngenm3YearReenromentStatus: what the three-yearly re-enrolment does with the employee.
    /// </summary>
    public enum enm3YearReenromentStatus
    {
        NoAction,
        InPension,
        OptedOut,
        NotInAE,
        ExclDoNotAutoEnrol
    }

    /// <summary>
    /// How the employee's contribution is taken, which decides the contribution rates.
    /// </summary>
    public enum PensionCalculationOperation
    {
        None = 0,
        NetPay = 1,
        SalaryExchange = 2,
        BasicRateTaxRelief = 3,
        ADDITION = 4,
        Employee = 5
    }

    /// <summary>
    /// How a pension fund's contribution rates were uplifted.
    /// </summary>
    public enum AERateUpliftState
    {
        NotSpecified = 0,
        LegacyUplift = 1,
        ManualUplift = 2,
        Own = 3,
        TotalContribution = 4
    }

    /// <summary>
    /// Which activity query a pension fund filter runs; None runs the unfiltered one.
    /// </summary>
    public enum GeneralActivityType
    {
        None = 0,
        Enrolled,
        Postponement,
        OptOut,
        PensionEnd
    }

    /// <summary>
    /// The steps of the contribution uplift wizard.
    /// </summary>
    public enum UpliftWizardNavigation
    {
        SelectPensionFund,
        UpliftPensionContribution,
        ViewPensionContribution
    }
}
