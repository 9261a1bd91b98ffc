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
        /// The date is parsed with the current culture, so these values are only right where the
        /// format is day/month.
        /// </summary>
        public static readonly DateTime dtmTaxYearStart = Convert.ToDateTime("06/04/2016");

        public static readonly DateTime dtmTaxYearEnd = Convert.ToDateTime("05/04/2017");
    }
}
