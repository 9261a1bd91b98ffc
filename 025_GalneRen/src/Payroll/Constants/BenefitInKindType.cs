/*
 * Benefit-in-kind category labels, each opening with a section letter from A to N and a full stop,
 * with strNone outside the lettered set. Letters M and N each cover several labels, so the letter
 * alone does not identify a category; only the full text does.
 */
namespace GalneRen.Payroll.Constants
{
    public  class BenefitInKindType
    {
        /// <summary>
        /// This label has no letter prefix. In ordinal text order it sorts after every lettered
        /// label, because the full stop in the N. labels ranks below the o of None.
        /// </summary>
        public const string strNone = "None";

        public const string strA_AssetsTransferred = "A. Assets transferred";

        public const string strB_PaymentsMadeOnBehalfOfEmployee = "B. Payments made on behalf of employee";

        public const string strC_VouchersAndCreditCards = "C. Vouchers and credit cards";

        public const string strD_LivingAccomodation = "D. Living Accomodation";

        public const string strE_MileageAllowanceAndPassengerPayments = "E. Mileage allowance and passenger payments";

        public const string strF_CarsAndCarFuel = "F. Cars and car fuel";

        public const string strG_VansAndVanFuel = "G. Vans and van fuel";

        public const string strH_InterestFreeAndLowInterestLoans = "H. Interest free and low interest loans";

        public const string strI_PrivateMedicalTreatmentOrInsurance = "I. Private medical treatment or insurance";

        public const string strJ_QualifyingRelocationExpensesPaymentsAndBenefits = "J. Qualifying relocation expenses payments and benefits";

        public const string strK_ServicesSupplied = "K. Services supplied";

        public const string strL_AssetsPlacedAtTheEmployeesDisposal = "L. Assets placed at the employees disposal";

        /// <summary>
        /// The three M labels share the prefix M. Other items - and differ only after it, so
        /// comparisons must use the whole string.
        /// </summary>
        public const string strM_OtherItemsClass1A = "M. Other items - Class 1A";

        public const string strM_OtherItemsNonClass1A = "M. Other items - Non Class 1A";

        public const string strM_OtherItemsIncomeTaxPaidForDirector = "M. Other items - Income tax paid for director";

        /// <summary>
        /// Six N labels follow, each a separate value under the same letter.
        /// </summary>
        public const string strN_TravellingAndSubsistencePayments = "N. Travelling and subsistence payments";

        public const string strN_Entertainment = "N. Entertainment";

        public const string strN_GeneralExpensesAllowanceForBusinessTravel = "N. General expenses allowance for business travel";

        public const string strN_PaymentsForUseOfHomeTelephone = "N. Payments for use of home telephone";

        public const string strN_NonQualifyingRelocationExpenses = "N. Non qualifying relocation expenses";

        public const string strN_OtherExpenses = "N. Other expenses";
    }
}
