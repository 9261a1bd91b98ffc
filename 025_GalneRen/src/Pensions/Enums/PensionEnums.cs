/*
 * Numeric codes for pension work: scheme setup progress, how and what a submission sends, NEST and
 * pension sync request types and their outcomes, a company's auto-enrolment state, letter
 * delivery, postponement types, contribution payment state and which employee reference is used in
 * communications. No member here has an explicit value, so each enum counts from 0 in declaration
 * order, and inserting a member shifts the numbers of every member after it.
 */
namespace GalneRen.Pensions.Enums
{
    public  enum PensionSchemeStatus
    {
        None,
        InProgress,
        SetupSuccess
    }

    public  enum SubmissionMethod
    {
        None ,
        CSV,
        NEST_API,
        Pension_Sync
    }

    public  enum SubmissionErrorResubmitted
    {
        None ,
        Resubmitted

    }

    public  enum PensionFileSubmissionType
    {
        None ,
        PreStagingAssessment,
        FullMembership,
        PayPeriodMemberShip,
        FullContributions,
        PayPeriodContributions,
        PayPeriodMembershipAndContributions 

    }

    public  enum PeoplesPensionExportType
    {
        FullFilePeoplesAssess,
        FullFilePayrollAssess,
        Maintenance,
        Contributions 

    }

    /// <summary>
    /// With no None member, default(PensionType) and an unset field read as Occupational.
    /// </summary>
    public  enum PensionType
    {
        Occupational,
        Personal 

    }

    public  enum PensionCalculatedForCompany
    {
        None ,
        NEST

    }

    public  enum NESTSubmissionType
    {
        None ,
        EnrolWorkers,
        Contributions,
        ApprovePayment,
        SetUpEmployer,
        RetrieveOptOut,
        RetrieveSchedules,
        RetrieveSetupdetails,
        RetrieveStoppedContributions,
        RetrieveRefuns,
        RetrieveResponses,
        AccountLocked

    }

    /// <summary>
    /// Successful is 3 here, as in Portal.Enums.PortalSubmissionStatus, but 2 in
    /// Payroll.Enums.SubmissionStatus and 1 in Portal.Enums.SubmissionStatus, so converting between
    /// these types needs a mapping by name.
    /// </summary>
    public  enum NESTSubmissionStatus
    {
        None ,
        Pending,
        Partial,
        Successful,
        Failed 

    }

    public  enum CompanyAEStatus
    {
        None ,
        NotStaged,
        Staged ,
        Warnings,
        SubmissionsDue,
        LettersDue ,
        SyncsDue ,
        Reenrolment,
        Redeclaration,
        All

    }

     /// <summary>
     /// PensionPlaypen is 1 both here and in PensionSyncDestination; LeaversAndBenefits, the last
     /// member, is 12.
     /// </summary>
     public enum PensionSyncSubmissionType
     {
         None,
         PensionPlaypen,
         Intermediary,
         IntermediaryScope,
         IntermediaryCredentials,
         SmtAuthorisation,
         MembershipAndContributions,
         Job,
         JobError,
         WorkerInstruction,
         Membership,
         Contribution,
         LeaversAndBenefits
     }

     /// <summary>
     /// Destinations take implicit values (None 0 to End_User_PensionPlan 14) in the order shown.
     /// Add new providers at the end.
     /// </summary>
     public enum PensionSyncDestination
     {
         None,
         PensionPlaypen,
         LegalAndGeneral,  
         PeoplesPension,   
         PensionSyncAdmin,
         SmartPension,      
         NOW,
         Aviva,
         NEST,
         Scottish_Widows,
         NOW_BACS,
         PensionPlayEarningsBasedRule,
         Employer,
         PensionProvider,
         End_User_PensionPlan,
         /// <summary>
         /// TPT is 15 and NewportCCPensions 16, after End_User_PensionPlan.
         /// </summary>
         TPT,
         NewportCCPensions
     }

    public enum OptOutViaAPI
    {
        None,
        ProcessedViaAPI
    }

    public  enum LetterStatus
    {
        None,
        Printed ,
        Emailed,
        Portaled,
        Pending,
        Actioned
    }

    public enum AutoEnrolmentPostponementType
    {
        None,
        StagingPostponement,
        StarterPostponement,
        EligibleJobholderPostponement,
        NoPostponement
    }

    public enum ContributionPaymentStatus
    {
        None,
        Due,
        Paid,
        Overdue
    }

    /// <summary>
    /// StaffNumber is 0, so it is the value when no reference type is set.
    /// </summary>
    public enum EmployeeReferenceTypeForComms
    {
        StaffNumber,
        NINumber,
        PayrollId

    }

}
