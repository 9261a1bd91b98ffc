using System;
using DraleRix.Reports.Enums;

namespace DraleRix.Payroll.Enums
{
    /// <summary>
    /// Specifies the Tax Year.
    /// </summary>
    public enum TaxYear
    {
        /// <summary>
        /// Invalid Tax Year
        /// </summary>
        None = 0,
        /// <summary>
        /// Previous Tax Year
        /// </summary>
        Previous = 1,
        /// <summary>
        /// Current Tax Year
        /// </summary>
        Current = 2,
        /// <summary>
        /// Next Tax Year
        /// </summary>
        Next = 3
    }

    /// <summary>
    /// Specifies the type of Pay Period.
    /// </summary>
    public enum PayPeriod
    {
        /// <summary>
        /// Pay Period from when the Software was first implemented.
        /// </summary>
        First = 0,

        /// <summary>
        /// Next Pay Period after the Current Pay Period.
        /// </summary>
        Next = 1,

        /// <summary>
        /// Current Running Pay Period.
        /// </summary>
        Current = 2
    }


    /// <summary>
    /// Specifies which File Type to Search.
    /// </summary>
    public enum ReportSelectionType
    {
        /// <summary>
        /// No Pay Period Type defined.
        /// </summary>
        None,

        /// <summary>
        /// Pay Period.
        /// </summary>
        PayPeriod
    }

    /// <summary>
    /// Specifies the Status of a Payroll.
    /// </summary>
    public enum PayStatus
    {
        /// <summary>
        /// Empty Paystatus.
        /// </summary>
        None = 0,
        /// <summary>
        /// Status numbers are persisted, so existing values must stay fixed. The numeric order is
        /// not the order a payroll moves through.
        /// </summary>
        Opened = 1,
        OpenandPaid = 2,
        Closed = 3,
        Superseded = 4,
        SavedAndEmpChanged = 5,
        SavedAndEmpPayFreqChanged = 6,
        SavedAndPayParamChanged = 7,
        OpenedandBackProcessed = 8,
        PayPeriodNextNotAdvancePeriod = 9,
    }

    /// <summary>
    /// Specifies the status of a Payroll for an Employee.
    /// </summary>
    public enum PayrollStatus
    {
        /// <summary>
        /// No Payroll Status found for employee.
        /// </summary>
        None = 0,
        /// <summary>
        /// None is 0 and means no status was found; real statuses start at 1.
        /// </summary>
        Active = 1,
        Left = 2,
        OnHold = 3,
        TradeDispute = 4,
        Deceased = 5,
        DueToLeave = 6,
    }


    /// <summary>
    /// Specifies the status of Target Net Pay Break Down Calculation.
    /// </summary>
    public enum TargetNetPayCalculation
    {
        /// <summary>
        /// No Pay reduction.
        /// </summary>
        None = 0,

        /// <summary>
        /// Include the Pension deductions as part of the Grossing function on the presumption that the gross amount will contain Pension deductions.
        /// </summary>
        IncludePensionInGross,

        /// <summary>
        /// Deduct the Pension amounts after the Gross has been calculated and Pension deducted from the Net Pay.
        /// </summary>
        DeductPensionFromNet
    }

    /// <summary>
    /// Specifies the status of Sick Pay Limits.
    /// </summary>
    public enum BasicAdjustment
    {
        /// <summary>
        /// Reduce the Sick Pay for the period with the Urlimit Amount.
        /// </summary>
        ReduceBasicPay,
        /// <summary>
        /// Reset Sick Pay to zero.
        /// </summary>
        ZeroiseBasicPay,
        /// <summary>
        /// Allow Sick Pay to be paid to the Assignment/employee without restriction.
        /// </summary>
        NoAdjustment,
    }

    /// <summary>
    /// Specifies the status of Payments made.
    /// </summary>
    public enum PaymentMethod
    {
        /// <summary>
        /// No payment made.
        /// </summary>
        None = 0,
        /// <summary>
        /// Values 3 to 9 differ from DraleRix.Invoicing.Enums.PaymentMethod with the same name. BACS
        /// is 6 in both.
        /// </summary>
        Cash = 1,
        Cheque = 2,
        Giro = 3,
        BOBS = 4,
        Autopay = 5,
        BACS = 6,
        Faxpay = 7,
        Telepay = 8,
        PayFlow = 9,
    }

    /// <summary>
    /// Specifies the credential type.
    /// </summary>
    public enum CredentialType
    {
        /// <summary>
        /// Implicit values: None 0, Company 1, Bureau 2, DB 3.
        /// </summary>
        None,
        Company,
        Bureau,
        DB,
    }

    public enum TaxBasis
    {
        /// <summary>
        /// W1M1 is 0, so it is the default when the basis is not set.
        /// </summary>
        W1M1,
        Cumulative
    }

    public enum TaxTreatment
    {
        /// <summary>
        /// Implicit values from 0; Net is the default.
        /// </summary>
        Net, 
        Gross,
        Incentive,
    }

    /// <summary>
    /// Specifies the status of an AEO.
    /// </summary>
    public enum AEO
    {
        /// <summary>
        /// Implicit values from 0 to 16 in declaration order. Inserting a member shifts every later
        /// value.
        /// </summary>
        None,
        Priority,
        ConsolidatedPriority,
        NonPriority,
        ConsolidatedNonPriority,
        AttachmentOfEarningsOnAnAdminOrder,
        CommunityCharge,
        CouncilTax,
        DeductionFromEarningsOrder1993Or2003,
        ChildMaintenancePayments2012,
        ScottishCurrentMaintenanceArrestmentOrder,
        ScottishConjoinedArrestmentOrder,
        MagistratesCourtsFines,
        ScottishEarningsArrestmentOrder,
        DEAPercentage,
        DEAFixedValue,
        DEAHigherRatePercentage
    }



    public enum AbsenceType
    {
        /// <summary>
        /// Invalid Id.
        /// </summary>
        None = 0,
        /// <summary>
        /// Numbers are explicit and contiguous from 1 to 12; append new types with the next number.
        /// </summary>
        MaternityPay = 1,
        SharedParentalPay = 2,
        PaternityPay = 3,
        AdoptionPay = 4,
        SickPay = 5,
        HolidayDays = 6,
        HolidayHours = 7,
        HolidayCredits = 8,
        AuthorisedHoliday = 9,
        UnauthorisedHoliday = 10,
        PartnerSharedParentalPay = 11,
        KITDays = 12
    }
    /// <summary>
    /// Specifies what a Payment is made up off.
    /// </summary>
    public enum CHAPSPaymentType
    {
        /// <summary>
        /// Payment is made up of a Normal Payment.
        /// </summary>
        Normal = 0,
        /// <summary>
        /// Payment is made up of Same Day Payment.
        /// </summary>
        SameDay = 1


    }

    public enum PayFrequency
    {
        /// <summary>
        /// Pay Frequency None.
        /// </summary>
        PayFrequencyNone = 0,
        /// <summary>
        /// Numbers are not in period-length order: Monthly is 1 and Weekly is 2. Do not compare
        /// them to rank frequencies.
        /// </summary>
        PayFrequencyMonthly = 1,
        PayFrequencyWeekly = 2,
        PayFrequency2Weekly = 3,
        PayFrequency4Weekly = 4,
        PayFrequencyQuarterly = 5,
        PayFrequencyHalfYearly = 6,
        PayFrequencyAnnually = 7

    }

    public enum Gender
    {
        /// <summary>
        /// Male is 0, so an unset value reads as Male. Both is 2.
        /// </summary>
        Male = 0,
        Female = 1,
        Both = 2
    }

    public enum MaritalStatus
    {
        /// <summary>
        /// Single is 0 and is the default.
        /// </summary>
        Single = 0,
        Married = 1,
        Widowed = 2,
        Divorced = 3

    }

    public enum Title
    {
        /// <summary>
        /// Shown as Z Blank.
        /// </summary>
        Mr = 1,
        /// <summary>
        /// Shown as C Miss/Mrs.
        /// </summary>
        Mrs = 2,
        /// <summary>
        /// Shown as D Miss.
        /// </summary>
        Miss = 3,
        /// <summary>
        /// Numbers 19 and 20 are not used; Madam is 21. Keep the numbers as they are, because they
        /// are stored values.
        /// </summary>
        Ms = 4,
        Dr = 5,
        Prof = 6,
        Sir = 7,
        Rev = 8,
        Lord = 9,
        Lady = 10,
        Earl = 11,
        Duke = 12,
        Duchess = 13,
        Prince = 14,
        Princess = 15,
        RtHon = 16,
        Cllr = 17,
        Dame = 18, 
        Madam = 21
    }


    public enum StudentLoanPlanType
    {
        /// <summary>
        /// PlanType1 is 0 and PlanType2 is 1; the number is one less than the plan number.
        /// </summary>
        PlanType1,
        PlanType2,
    }

    /// <summary>
    /// Specifies the type of Pension Scheme.
    /// </summary>
    public enum PensionSchemeType
    {
        /// <summary>
        /// Numbers 1 to 9 follow the letter prefixes A to I, and 10 follows them.
        /// </summary>
        None = 0,
        ACOSRContractOutSalaryRelated = 1,
        BCISRNotContractOutSalaryRelated = 2,
        CCOMPNIRebateValueOnly = 3,
        DCOMPNIRebateAddlContributions = 4,
        ECOMPNIRebateOrAddlContributions = 5,
        FAVCAdditionalVoluntaryContributions = 6,
        GFSAVCFreeStandingAVC = 7,
        HPPPPersonalPensionPlan = 8,
        ISHPStakeHolderPension = 9,
        StatutoryAEPension = 10
    }

    /// <summary>
    /// Specifies the category of Audit event.
    /// </summary>
    public enum AuditCategory
    {
        /// <summary>
        /// HMRC related Audit events.
        /// </summary>
        HMRC = 0,

        /// <summary>
        /// Pension Scheme related Audit events.
        /// </summary>
        Pension = 1,

        /// <summary>
        /// Portal related Audit events.
        /// </summary>
        Portal = 2,
    }

    /// <summary>
    /// These numbers do not match AccountType: NEST is 1 here but 2 there. Map between the two by
    /// name.
    /// </summary>
    public enum AuditSubCategory
    {
        /// <summary>
        /// HMRC/RTI.
        /// </summary>
        RTI = 0,

        /// <summary>
        /// NEST Pensions.
        /// </summary>
        NEST = 1,

        /// <summary>
        /// Pension Sync.
        /// </summary>
        PensionSync = 2,
    }

    /// <summary>
    /// Specifies the status of Account.
    /// </summary>
    public enum AccountType
    {
        /// <summary>
        /// Specifies a RTI Account.
        /// </summary>
        RTI = 0,

        /// <summary>
        /// Specifies a Portal Account.
        /// </summary>
        Portal = 1,

        /// <summary>
        /// Specifies a NEST Pension Account.
        /// </summary>
        NEST = 2,

        /// <summary>
        /// Specifies a PensionSync Account.
        /// </summary>
        PensionSync = 3,
    }


    /// <summary>
    /// Payment Type for the Payroll Activity Submission Type.
    /// </summary>
    public enum SyncSelection
    {
        /// <summary>
        /// Submit Selected Rows only.
        /// </summary>
        SelectedRows = 0,

        /// <summary>
        /// Submit All Rows .
        /// </summary>
        AllRows = 1
    }

    /// <summary>
    /// Specifies the state of Sync Processing.
    /// </summary>
    public enum SyncState
    {
        /// <summary>
        /// Sync Not Requested.
        /// </summary>
        None = 0,

        /// <summary>
        /// Sync Requested.
        /// </summary>
        Pending = 1,

        /// <summary>
        /// Sync Accepted.
        /// </summary>
        Accept = 2,

        /// <summary>
        /// Sync Rejected.
        /// </summary>
        Reject = 3,

    };


    /// <summary>
    /// Specifies the state of Sync Processing.
    /// </summary>
    public enum SyncProcessState
    {
        /// <summary>
        /// Sync Not Requested.
        /// </summary>
        None = 0,

        /// <summary>
        /// Sync Requested.
        /// </summary>
        Processed = 1,

        /// <summary>
        /// Processing Successful.
        /// </summary>
        UpdatedInPortal = 2,

    };

    /// <summary>
    /// Specifies the status of a Submission.
    /// </summary>
    public enum SubmissionStatus
    {
        /// <summary>
        /// DraleRix.Portal.Enums.SubmissionStatus has the same name but numbers its members
        /// differently (Successful is 1 there, 2 here). Cast between the two by name only.
        /// </summary>
        None = 0,
        Unsubmitted = 1,
        Successful = 2,
        Failed = 3,
        Partial = 4,
        Response = 5,
        Pending = 6
    }

    /// <summary>
    /// Specifies the Employee Type.
    /// </summary>
    public enum EmployeeType
    {
        /// <summary>
        /// All Employee including PAYE and CIS
        /// </summary>
        All = 0,

        /// <summary>
        /// Only PAYE Type Employees.
        /// </summary>
        PAYE = 1,

        /// <summary>
        /// Only CIS Type Employees.
        /// </summary>
        CIS = 2
    }

    public enum NICMethod
    {
        /// <summary>
        /// Exact is 0 and is the default.
        /// </summary>
        Exact,
        Table
    }

    public enum NICodeLetter
    {
        /// <summary>
        /// Implicit values follow the last explicit one: A 0, B 1, C 3, D 4, E 5, F 6, G 7, S 8, X
        /// 9, J 10, L 12, M 13, Z 14, I 15, K 18, H 19. Adding a member before an explicit value
        /// renumbers the letters after it.
        /// </summary>
        A, B, C = 3, D, E, F, G, S, X, J, L = 12, M, Z, I = 15, K = 18, H
    }

    /// <summary>
    /// Values 0 to 4 are stored. Numeric order is not a transition order.
    /// </summary>
    public enum EmploymentAllowanceInEPS
    {

        /// <summary>
        ///  Unknown.
        /// </summary>
        NotSet = 0,

        /// <summary>
        ///  Unknown.
        /// </summary>
        Set = 1,

        /// <summary>
        ///  Unknown.
        /// </summary>
        SetandSubmittedInEPS = 2,

        /// <summary>
        ///  Unknown.
        /// </summary>
        UnsetAfterSetSubmittedInEPS = 3,

        /// <summary>
        ///  Unknown.
        /// </summary>
        UnsettingSubmittedInEPS = 4
    }

    public enum WordpressVariantType
    {
        /// <summary>
        /// Implicit values here are TALMEVIK 0, Galralia 1, Pastel 2. In VariantType they are 0, 2 and
        /// 3, so converting between the two needs the name, not the number.
        /// </summary>
        TALMEVIK,
        Galralia,
        Pastel,
    }

    public enum VariantType
    {
        /// <summary>
        /// TALMEVIK is implicitly 0; 1 is not used.
        /// </summary>
        TALMEVIK,
        Galralia = 2,
        Pastel = 3
    }

    public enum SelectionOperation
    {
        /// <summary>
        /// None is 0.
        /// </summary>
        None,
        HMRCRemittance
    }

    public enum WizardNavigation
    {
        /// <summary>
        /// Initialise is 0, so it is the default step.
        /// </summary>
        Initialise,
        Next,
        Back
    }

    public enum BusinessType
    {
        /// <summary>
        /// Implicit values from 0. Company and LimitedCompany are separate values.
        /// </summary>
        SoleTrader,
        Partnership,
        Trust,
        Company,
        LimitedCompany
    }
}
