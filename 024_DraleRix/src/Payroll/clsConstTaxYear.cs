using System;

namespace DraleRix.Payroll
{
    public class clsConstTaxYear
    {
        /// <summary>
        /// Everything in this class is fixed to the 2016-17 tax year and has to change together
        /// when the year moves on.
        /// </summary>
        public const String strTaxYear = "2016-2017";
        public const String strNextTaxYearLong = "2017-2018";
        public const String strPreviousTaxYear = "1516";
        public const String strCurrentTaxYear = "1617";
        public const String strNextTaxYear = "1718";
        public const string strTaxYearStart = "06/04/2016";
        public const string strTaxYearEnd = "05/04/2017";

        /// <summary>
        /// The dates are built from year, month and day, so these values do not depend on the
        /// current culture.
        /// </summary>
        public static readonly DateTime dtmTaxYearStart = new DateTime(2016, 4, 6);

        public static readonly DateTime dtmTaxYearEnd = new DateTime(2017, 4, 5);
    }
}
