namespace GalneRen.Payroll.Enums
{
    /// <summary>
    /// A yes/no flag stored as a number, such as tblCompany.lngMigrationToNextTaxYear.
    /// </summary>
    public enum YesNo
    {
        Yes = 1
    }

    /// <summary>
    /// None is 0, so a default or unset PaymentType reads as None rather than Ordinary.
    /// </summary>
    public enum PaymentType
    {
        None,
        Ordinary,
        Bonus,
        Termination
    }
 
     /// <summary>
     /// None is 0, the default for an unset field. The two named modes differ only in where the
     /// pension is taken: added into gross, or deducted from net.
     /// </summary>
     public enum TargetNetPayCalculation
    {
         None,
         CalculateOnGrossPayIncludePensionInGross,
         CalculateOnGrossPayDeductPensionFromNet
    }

     public enum PayrollStatus
     {
         None,
         Active,
         Left,
         OnHold,
         TradeDispute,
         Deceased,
         DueToLeave
     }

     /// <summary>
     /// Members are numbered implicitly from None = 0, so StatutoryAEPension is 10. Inserting a
     /// member above it renumbers it.
     /// </summary>
     public enum PensionSchemeType
     {
         None,
         ACOSRContractOutSalaryRelated,
         BCISRNotContractOutSalaryRelated,
         CCOMPNIRebateValueOnly,
         DCOMPNIRebateAddlContributions,
         ECOMPNIRebateOrAddlContributions,
         FAVCAdditionalVoluntaryContributions,
         GFSAVCFreeStandingAVC,
         HPPPPersonalPensionPlan,
         ISHPStakeHolderPension,
         StatutoryAEPension
     }

     /// <summary>
     /// Values follow declaration order (Cash = 1 up to PayFlow = 9). New methods belong at the end
     /// so existing numbers stay put.
     /// </summary>
     public enum PaymentMethod
    {
        None,
        Cash,
        Cheque,
        Giro,
        BOBS,
        Autopay,
        BACS,
        Faxpay,
        Telepay,
        PayFlow
    }


     public enum StatutoryPeriod
    {
        None,
        FirstPeriod,
        During,
        PeriodAfterEnd
    }

    /// <summary>
    /// W1M1 is 0, so an unset TaxBasis defaults to W1M1, not Cumulative.
    /// </summary>
    public enum TaxBasis
    {
        W1M1,
        Cumulative
    }

    public enum TaxTreatment
    {
        Net,
        Gross,
        Incentive
    }

    /// <summary>
    /// Numbering starts at 1, so 0 (the default) matches no title and must be treated as unset. Mr
    /// through Dame run 1 to 18, and Madam is pinned at 21. Nothing uses 19 and 20.
    /// </summary>
    public enum Title
    {
        Mr = 1,
        Mrs,
        Miss,
        Ms,
        Dr,
        Prof,
        Sir,
        Rev,
        Lord,
        Lady,
        Earl,
        Duke,
        Duchess,
        Prince,
        Princess,
        RtHon,
        Cllr,
        Dame,
        Madam = 21
    }

    public enum WizardNavigation
    {
        Initialise,
        Next,
        Back
    }

    /// <summary>
    /// Here Galralia is 1 and Pastel is 2, unlike VariantType. Casting one enum to the other through
    /// its integer value gives the wrong member.
    /// </summary>
    public enum WordpressVariantType
    {
        TALMEVIK,
        Galralia,
        Pastel
    }

    /// <summary>
    /// Galralia is pinned at 2, so Pastel follows as 3 and nothing uses 1. Only TALMEVIK has the same
    /// value as in WordpressVariantType.
    /// </summary>
    public enum VariantType
    {
        TALMEVIK,
        Galralia=2,
        Pastel
    }

    public enum PayPeriod//TALMEVIK888 added for Payroll FrameWork
    {
        First,
        Next,
        Current

    }
    public enum TaxYear
    {
        None,
        Previous,
        Current,
        Next
    }

    /// <summary>
    /// These values mirror SyncState member for member (None 0 to Reject 3). Changing the order in
    /// one and not the other breaks any integer mapping between them.
    /// </summary>
    public enum TempUpdateState
    {
        None ,
        Pending,
        Accept,
        Reject

    }
    /// <summary>
    /// This has the same shape and values as SyncProcessState.
    /// </summary>
    public enum TempUpdateProcessState
    {
        None,
        Processed,
        UpdatedInPortal

    }
    /// <summary>
    /// PlanType1 is 0, so an unset plan reads as PlanType1; "no plan" is NotSet (-1, as a null
    /// tblEmployee.lngenmStudentLoanPlanType reads).
    /// </summary>
    public enum StudentLoanPlanType
    {
        PlanType1 ,
        PlanType2 ,
        NotSet = -1

    }

    /// <summary>
    /// Values are not in order of period length: Monthly is 1 and Weekly is 2. Don't compare
    /// members to rank frequencies.
    /// </summary>
    public enum PayFrequency
    {

        PayFrequencyNone,
        PayFrequencyMonthly,
        PayFrequencyWeekly,
        PayFrequency2Weekly,
        PayFrequency4Weekly,
        PayFrequencyQuarterly,
        PayFrequencyHalfYearly,
        PayFrequencyAnnually
    };

    /// <summary>
    /// All values are implicit, so a new status must go after PayPeriodNextNotAdvancePeriod (9) to
    /// keep existing numbers.
    /// </summary>
    public enum PayStatus
    {
        None,
        Opened,
        OpenandPaid,
        Closed,
        Superseded,
        SavedAndEmpChanged,
        SavedAndEmpPayFreqChanged,
        SavedAndPayParamChanged,
        OpenedandBackProcessed,
        PayPeriodNextNotAdvancePeriod

    }

    public enum SelectionOperation
    {
        None,
        HMRCRemittance

    }

    public enum Recipient
    {
        None,
        CompanyAndEmployee,
        Company,
        Employee

    }

    /// <summary>
    /// This is a different type from GalneRen.Portal.Enums.SubmissionStatus, and the same names
    /// carry different numbers (here Successful = 2, there 1). Converting between them needs a
    /// mapping by name.
    /// </summary>
    public enum SubmissionStatus
    {
        None ,
        Unsubmitted,
        Successful,
        Failed,
        Partial,
        Response ,
        Pending

    }

    /// <summary>
    /// Same values as TempUpdateState.
    /// </summary>
    public  enum SyncState
    {
        None ,
        Pending,
        Accept,
        Reject
    }

    public  enum SyncProcessState
    {
        None,
        Processed,
        UpdatedInPortal

    }

     public enum SyncSelection
    {
        SelectedRows,
        AllRows

    }

    /// <summary>
    /// The male titles of Title, with Title's numbers.
    /// </summary>
    public enum MaleTitle
    {
        Mr = 1,
        Dr = 5,
        Prof = 6,
        Sir = 7,
        Rev = 8,
        Lord = 9,
        Earl = 11,
        Duke = 12,
        Prince = 14,
        RtHon = 16,
        Cllr = 17
    }

    /// <summary>
    /// The female titles of Title, with Title's numbers.
    /// </summary>
    public enum FemaleTitle
    {
        Mrs = 2,
        Miss = 3,
        Ms = 4,
        Dr = 5,
        Prof = 6,
        Rev = 8,
        Lady = 10,
        Duchess = 13,
        Princess = 15,
        RtHon = 16,
        Cllr = 17,
        Dame = 18,
        Madam = 21
    }

    /// <summary>
    /// The e-mail features; the texts are in Payroll.Constants.EmailFunction. InvoiceForJob (4) is
    /// not offered as a choice.
    /// </summary>
    public enum EmailFunction
    {
        NotSet = 0,
        AllFunctions = 1,
        Payslip = 2,
        P60 = 3,
        InvoiceForJob = 4,
        P45 = 5,
        GlobalAutomatedReports = 6,
        AELetters = 7
    }

    /// <summary>
    /// Benefit in kind types, A to N as in Payroll.Constants.BenefitInKindType, then the types the
    /// benefit in kind screen sets up.
    /// </summary>
    public enum BenefitsInKindType
    {
        None,
        A_AssetsTransferred,
        B_PaymentsMadeOnBehalfOfEmployee,
        C_VouchersAndCreditCards,
        D_LivingAccomodation,
        E_MileageAllowanceAndPassengerPayments,
        F_CarsAndCarFuel,
        G_VansAndVanFuel,
        H_InterestFreeAndLowInterestLoans,
        I_PrivateMedicalTreatmentOrInsurance,
        J_QualifyingRelocationExpensesPaymentsAndBenefits,
        K_ServicesSupplied,
        L_AssetsPlacedAtTheEmployeesDisposal,
        M_OtherItemsClass1A,
        M_OtherItemsNonClass1A,
        M_OtherItemsIncomeTaxPaidForDirector,
        N_TravellingAndSubsistencePayments,
        N_Entertainment,
        N_GeneralExpensesAllowanceForBusinessTravel,
        N_PaymentsForUseOfHomeTelephone,
        N_NonQualifyingRelocationExpenses,
        N_OtherExpenses,
        Accommodation,
        AssetLoaned,
        CarFuel,
        CarFuelBenefit,
        CarNew,
        CarUsed,
        ChildcareNursery,
        GuaranteeAsset,
        LoanCheaper,
        MobileTelephone,
        Other,
        ParkingPlace,
        PaymentOnBehalf,
        PrivateTaxPaidbyEE,
        RelocationExpense,
        Representative,
        SubsidisedMeal,
        Travel,
        TravelSubsistence,
        VoucherCredit
    }

    /// <summary>
    /// The texts are in Payroll.Constants.BenefitInKindFuelType.
    /// </summary>
    public enum BenefitsInKindFuelType
    {
        None,
        Diesel,
        Electric,
        Hybrid,
        AllOther
    }

    /// <summary>
    /// Absence type keys that clsPayroll.Absence lists for the employer pension.
    /// </summary>
    public enum Absence
    {
        AbsenceTypeMagsSMP = 1,
        AbsenceTypeSPPSMP = 2,
        AbsenceTypeUnpaidMaternity = 3,
        AbsenceTypeOtherMaternity = 4
    }

    /// <summary>
    /// The NI category letters in use in 2017-18, with NICodeLetter's numbers.
    /// </summary>
    public enum NICodeLetter1718
    {
        A = 0,
        B = 1,
        C = 3,
        X = 9,
        J = 10,
        M = 13,
        Z = 14,
        H = 19
    }
}
