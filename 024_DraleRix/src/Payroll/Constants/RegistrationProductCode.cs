/*
 * Four-character product codes, grouped by year and by plain or AE variant, plus the digit that
 * leads each year's codes. Every last-year code starts with PIN_PRODUCT_DIGIT_LAST_YEAR, and every
 * current-year code starts with PIN_PRODUCT_DIGIT_CURRENT_YEAR.
 */
namespace DraleRix.Payroll.Constants
{
    public class RegistrationProductCode
    {
        #region PINS
        /// <summary>
        /// These digits and the leading digit of every code below are separate literals, so rolling
        /// the year forward means editing all of them together.
        /// </summary>
        public const string PIN_PRODUCT_DIGIT_LAST_YEAR = "6";
        public const string PIN_PRODUCT_DIGIT_CURRENT_YEAR = "7";
        #endregion

        #region PRODUCT ONLY CODES

        #region 1516
        public const string QPAY_SPECIALIST_100_LAST_YEAR = "6901";
        public const string QPAY_SPECIALIST_200_LAST_YEAR = "6902";
        public const string QPAY_SPECIALIST_500_LAST_YEAR = "6905";
        public const string QPAY_SPECIALIST_1000_LAST_YEAR = "6910";
        public const string QPAY_SPECIALIST_2500_LAST_YEAR = "6925";
        public const string QPAY_SPECIALIST_5000_LAST_YEAR = "6950";
        public const string QPAY_SPECIALIST_10000_LAST_YEAR = "6900";
        public const string QPAY_SPECIALIST_UNLIMITED_LAST_YEAR = "6999";
        public const string QPAY_SPECIALIST_DEMO_LAST_YEAR = "6966";

        //AE
        public const string QPAY_SPECIALIST_100_AE_LAST_YEAR = "6903";
        public const string QPAY_SPECIALIST_200_AE_LAST_YEAR = "6904";
        public const string QPAY_SPECIALIST_500_AE_LAST_YEAR = "6907";
        public const string QPAY_SPECIALIST_1000_AE_LAST_YEAR = "6912";
        public const string QPAY_SPECIALIST_2500_AE_LAST_YEAR = "6927";
        public const string QPAY_SPECIALIST_5000_AE_LAST_YEAR = "6952";
        public const string QPAY_SPECIALIST_10000_AE_LAST_YEAR = "6906";
        /// <summary>
        /// The AE set has 15000 and 20000 tiers with no plain counterpart, so the two sets don't
        /// map one to one.
        /// </summary>
        public const string QPAY_SPECIALIST_15000_AE_LAST_YEAR = "6959";
        public const string QPAY_SPECIALIST_20000_AE_LAST_YEAR = "6909";
        /// <summary>
        /// Same value as QPAY_SPECIALIST_UNLIMITED_LAST_YEAR, and the DEMO pair also match, so a
        /// code alone can't tell AE from plain for these tiers; a switch using both constants as
        /// case labels won't compile.
        /// </summary>
        public const string QPAY_SPECIALIST_UNLIMITED_AE_LAST_YEAR = "6999";
        public const string QPAY_SPECIALIST_DEMO_AE_LAST_YEAR = "6966";

        #endregion
        #region 1617

        /// <summary>
        /// Mirrors the last-year set position for position, with only the leading digit changed.
        /// </summary>
        public const string QPAY_SPECIALIST_100 = "7901";
        public const string QPAY_SPECIALIST_200 = "7902";
        public const string QPAY_SPECIALIST_500 = "7905";
        public const string QPAY_SPECIALIST_1000 = "7910";
        public const string QPAY_SPECIALIST_2500 = "7925";
        public const string QPAY_SPECIALIST_5000 = "7950";
        public const string QPAY_SPECIALIST_10000 = "7900";
        public const string QPAY_SPECIALIST_UNLIMITED = "7999";
        public const string QPAY_SPECIALIST_DEMO = "7966";

        //AE
        public const string QPAY_SPECIALIST_100_AE = "7903";
        public const string QPAY_SPECIALIST_200_AE = "7904";
        public const string QPAY_SPECIALIST_500_AE = "7907";
        public const string QPAY_SPECIALIST_1000_AE = "7912";
        public const string QPAY_SPECIALIST_2500_AE = "7927";
        public const string QPAY_SPECIALIST_5000_AE = "7952";
        public const string QPAY_SPECIALIST_10000_AE = "7906";
        public const string QPAY_SPECIALIST_15000_AE = "7959";
        public const string QPAY_SPECIALIST_20000_AE = "7909";
        public const string QPAY_SPECIALIST_UNLIMITED_AE = "7999";
        public const string QPAY_SPECIALIST_DEMO_AE = "7966";
        #endregion
        #endregion
    }
}
