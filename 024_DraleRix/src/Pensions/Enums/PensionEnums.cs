namespace DraleRix.Pensions.Enums
{
    /// <summary>
    /// Specifies the status of a Staging Schedule for a Company.
    /// </summary>
    public enum CompanyAEStatus
    {
        /// <summary>
        /// Implicit values from 0.
        /// </summary>
        None,
        NotStaged,
        Staged,
        Warnings,
        SubmissionsDue,
        LettersDue,
        SyncsDue,
    }
    /// <summary>
    /// Specifies the status of submissions to NEST.
    /// </summary>
    public enum NESTSubmissionStatus
    {
        /// <summary>
        /// No status specified.
        /// </summary>
        None,

        /// <summary>
        /// Submission pending.
        /// </summary>
        Pending,

        /// <summary>
        /// Submission partially successful.
        /// </summary>
        Partial,

        /// <summary>
        /// Successful Submission.
        /// </summary>
        Successful,

        /// <summary>
        /// Submission Failed.
        /// </summary>
        Failed
    }

    /// <summary>
    /// Specifies the status of letters.
    /// </summary>
    public enum LetterStatus
    {
        /// <summary>
        /// Implicit values from 0. Pending is last (4), after the sent states.
        /// </summary>
        None,
        Printed,
        Emailed,
        Portaled,
        Pending
    }

    /// <summary>
    /// Specifies the type of Submission.
    /// </summary>
    public enum NESTSubmissionType
    {
        /// <summary>
        /// No type specified.
        /// </summary>
        None,
        /// <summary>
        /// Implicit values from 1 after None.
        /// </summary>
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

    };

    /// <summary>
    /// Specifies the status of a companies Pension Scheme.
    /// </summary>
    public enum PensionSchemeStatus
    {
        /// <summary>
        /// Implicit values from 0.
        /// </summary>
        None,
        InProgress,
        SetupSuccess,
    }

    /// <summary>
    /// Specifies the status of Contribution Payment.
    /// </summary>
    public enum ContributionPaymentStatus
    {
        /// <summary>
        /// No status specified.
        /// </summary>
        None = 0,
        /// <summary>
        /// Contribution is Due.
        /// </summary>
        Due = 1,
        /// <summary>
        /// Contribution has been Paid.
        /// </summary>
        Paid = 2,
        /// <summary>
        /// Contribution is Overdue.
        /// </summary>
        Overdue = 3

    }

    /// <summary>
    /// Specifies the preferred type of letters to be used when communicating with employees.
    /// </summary>
    public enum EmployeeReferenceTypeForComms
    {
        /// <summary>
        /// StaffNumber is 0 and is the default reference.
        /// </summary>
        StaffNumber,
        NINumber,
        PayrollId        
    }

    /// <summary>
    /// Specifies the Submission Method.
    /// </summary>
    public enum SubmissionMethod
    {
        /// <summary>
        /// Implicit values from 0.
        /// </summary>
        None,
        CSV,
        NEST_API,
        Pension_Sync
    }

    public enum PensionFileSubmissionType
    {
        /// <summary>
        /// Implicit values from 0.
        /// </summary>
        None,
        PreStagingAssessment, 
        FullMembership,
        PayPeriodMemberShip,
        FullContributions,
        PayPeriodContributions,
        PayPeriodMembershipAndContributions,
    };

    /// <summary>
    /// Used to construct the type of error resubmission.
    /// </summary>
    public enum SubmissionErrorResubmitted
    {
        /// <summary>
        /// Implicit values from 0.
        /// </summary>
        None,
        Resubmitted
    }

    /// <summary>
    /// Specifies the pension calculated for a Company.
    /// </summary>
    public enum PensionCalculatedForCompany
    {
        /// <summary>
        /// None is 0 and NEST is 1.
        /// </summary>
        None, 
        NEST,
    }

    /// <summary>
    /// Specifies the auto enrolment postponement type.
    /// </summary>
    public enum AutoEnrolmentPostponementType
    {
        /// <summary>
        /// None (0) is separate from NoPostponement (4).
        /// </summary>
        None,
        StagingPostponement,
        StarterPostponement,
        EligibleJobholderPostponement,
        NoPostponement
    }

    /// <summary>
    /// Specifies Pension Sync Destination. 
    /// </summary>
    public enum PensionSyncDestination
    {
        /// <summary>
        /// Implicit values from 0; new destinations go at the end so stored numbers stay the same.
        /// </summary>
        None,
        PensionPlaypen,
        LegalAndGeneral,
        PeoplesPension,
        PensionSyncAdmin,
        SmartPension,
        NOW,
        Aviva,
    };
    /// <summary>
    /// Specifies the status of a Pension Submission.
    /// </summary>
    public enum PensionSyncSubmissionType
    {
        /// <summary>
        /// No status set.
        /// </summary>
        None,
        /// <summary>
        /// Implicit values from 1 after None.
        /// </summary>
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
        Contribution
    };

    /// <summary>
    /// Specifies the options for a Peoples Pension export.
    /// </summary>
    public enum PeoplesPensionExportType
    {
        /// <summary>
        /// "Full file i.e. State File" - PeoplesAssess
        /// </summary>
        FullFilePeoplesAssess,

        /// <summary>
        /// "Full file i.e. State File" - Payroll application will assess
        /// </summary>
        FullFilePayrollAssess,

        /// <summary>
        /// Monthly maintenance data - scheme only
        /// </summary>
        Maintenance,

        /// <summary>
        /// Contributions for existing workers - scheme only
        /// </summary>
        Contributions
    };
}
