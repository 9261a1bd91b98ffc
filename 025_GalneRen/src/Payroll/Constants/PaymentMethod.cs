/*
 * Defines two constant sets: registration product codes as digit strings, and payment method
 * labels. The product codes fall into two families, one whose leading digit matches
 * PIN_PRODUCT_DIGIT_LAST_YEAR and one whose leading digit matches PIN_PRODUCT_DIGIT_CURRENT_YEAR.
 * Within each family, an AE set sits beside a non-AE set. Some codes are shared between fields, so
 * a code does not always map back to a single field.
 */
namespace GalneRen.Payroll.Constants
{
    /// <summary>
    /// Codes are four digits, and the first digit matches one of the two PIN product digits below.
    /// The other three digits are the same in the LAST_YEAR and current sets, so 8901 and 9901 are
    /// both the 100 tier, and 8903 and 9903 are both the 100 AE tier.
    /// </summary>
    public class RegistrationProductCode
    {
        #region PIN Product Begin
        public  const string PIN_PRODUCT_DIGIT_LAST_YEAR = "8";
        public const string PIN_PRODUCT_DIGIT_CURRENT_YEAR = "9";
        #endregion

        #region Paygate Specialist LastYear
        public const string QPAY_SPECIALIST_100_LAST_YEAR = "8901";
        public const string QPAY_SPECIALIST_200_LAST_YEAR = "8902";
        public const string QPAY_SPECIALIST_500_LAST_YEAR = "8905";
        public const string QPAY_SPECIALIST_1000_LAST_YEAR = "8910";
        public const string QPAY_SPECIALIST_2500_LAST_YEAR = "8925";
        public const string QPAY_SPECIALIST_5000_LAST_YEAR = "8950";
        public const string QPAY_SPECIALIST_10000_LAST_YEAR = "8900";
        public const string QPAY_SPECIALIST_UNLIMITED_LAST_YEAR = "8999";
        public const string QPAY_SPECIALIST_DEMO_LAST_YEAR = "8966";
        #endregion

        #region Paygate Specialist AE LastYear
        public const string QPAY_SPECIALIST_100_AE_LAST_YEAR = "8903";
        public const string QPAY_SPECIALIST_200_AE_LAST_YEAR = "8904";
        public const string QPAY_SPECIALIST_500_AE_LAST_YEAR = "8907";
        public const string QPAY_SPECIALIST_1000_AE_LAST_YEAR = "8912";
        public const string QPAY_SPECIALIST_2500_AE_LAST_YEAR = "8927";
        public const string QPAY_SPECIALIST_5000_AE_LAST_YEAR = "8952";
        public const string QPAY_SPECIALIST_10000_AE_LAST_YEAR = "8906";
        /// <summary>
        /// The 15000 and 20000 tiers exist only in the AE sets.
        /// </summary>
        public const string QPAY_SPECIALIST_15000_AE_LAST_YEAR = "8959";
        public const string QPAY_SPECIALIST_20000_AE_LAST_YEAR = "8909";
        /// <summary>
        /// This has the same value as QPAY_SPECIALIST_UNLIMITED_LAST_YEAR, and the demo AE code
        /// equals the demo code as well. So neither value, on its own, shows whether the AE set was
        /// meant.
        /// </summary>
        public const string QPAY_SPECIALIST_UNLIMITED_AE_LAST_YEAR = "8999";
        public const string QPAY_SPECIALIST_DEMO_AE_LAST_YEAR = "8966";
        #endregion

        #region Paygate Specialist
        public const string QPAY_SPECIALIST_100 = "9901";
        public const string QPAY_SPECIALIST_200 = "9902";
        public const string QPAY_SPECIALIST_500 = "9905";
        public const string QPAY_SPECIALIST_1000 = "9910";
        public const string QPAY_SPECIALIST_2500 = "9925";
        public const string QPAY_SPECIALIST_5000 = "9950";
        public const string QPAY_SPECIALIST_10000 = "9900";
        public const string QPAY_SPECIALIST_UNLIMITED = "9999";
        public const string QPAY_SPECIALIST_DEMO = "9966";
        #endregion

        #region Paygate Specialist AE
        public const string QPAY_SPECIALIST_100_AE = "9903";
        public const string QPAY_SPECIALIST_200_AE = "9904";
        public const string QPAY_SPECIALIST_500_AE = "9907";
        public const string QPAY_SPECIALIST_1000_AE = "9912";
        public const string QPAY_SPECIALIST_2500_AE = "9927";
        public const string QPAY_SPECIALIST_5000_AE = "9952";
        public const string QPAY_SPECIALIST_10000_AE = "9906";
        public const string QPAY_SPECIALIST_15000_AE = "9959";
        public const string QPAY_SPECIALIST_20000_AE = "9909";
        /// <summary>
        /// Here too, 9999 and, below, 9966 are shared with the non-AE set, as in the last-year
        /// group.
        /// </summary>
        public const string QPAY_SPECIALIST_UNLIMITED_AE = "9999";
        public const string QPAY_SPECIALIST_DEMO_AE = "9966";
        #endregion


    }

    /// <summary>
    /// Payment method labels. Values keep their own casing, such as BACS and PayFlow, so a
    /// case-sensitive comparison has to match it exactly.
    /// </summary>
    public  class PaymentMethod
    {
        public const string strNONE = "None";

        public const string strCASH = "Cash";

        public const string strCHEQUE = "Cheque";

        public const string strGIRO = "Giro";

        public const string strBOBS = "BOBS ";

        public const string strAUTOPAY = "Autopay";

        public const string strBACS = "BACS";

        public const string strFAXPAY = "Faxpay";

        public const string strTELEPAY = "Telepay";

        public const string strPAYFLOW = "PayFlow";
    }
}
