// The Payroll enums that only the 2016-17 copy of this library held (024_DraleRix/src/Payroll/Enums/PayrollEnums.cs,
// which stays out of the build because GalneRen's PayrollEnums.cs holds its other enums), joined here by renaming.
// Its ReportSelectionType is not repeated: GalneRen holds that enum in Reports.Enums.
namespace GalneRen.Payroll.Enums
{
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
        KITDays = 12,
        Charity = 13,
        /// <summary>
        /// Further absence kinds that the absence calendar (NORMEVEX clsDesign.ReturnCalendarColour)
        /// gives their own colours.
        /// </summary>
        Sickness_SSP = 14,
        StatutoryMaternity = 15,
        EnhancedMaternity = 16,
        CompanyMaternity = 17,
        OccupationalPension = 18,
        RoadTrafficAccident = 19,
        IndustrialAccident = 20,
        DomesFatality = 21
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

        /// <summary>
        /// Specifies a database login (never offered in the account type list).
        /// </summary>
        DB = 4,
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
