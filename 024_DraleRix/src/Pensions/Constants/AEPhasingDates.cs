/*
 * Fixed dates parsed once, when the class is first used. They are parsed day first with the
 * invariant culture, so the machine's locale cannot swap day and month.
 */
using System;
using System.Globalization;

namespace DraleRix.Pensions.Constants
{
    public class AEPhasingDates
    {
        /// <summary>
        /// These are static readonly rather than const because a DateTime cannot be a C# constant.
        /// A malformed literal would throw TypeInitializationException on first access.
        /// </summary>
        public static readonly DateTime dtmDB_TRANSITIONAL_PERIOD_END = DateTime.ParseExact("30/09/2017", "dd/MM/yyyy", CultureInfo.InvariantCulture);

        public static readonly DateTime dtmFIRST_PHASING_PERIOD = DateTime.ParseExact("06/04/2018", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmSECOND_PHASING_PERIOD = DateTime.ParseExact("06/04/2019", "dd/MM/yyyy", CultureInfo.InvariantCulture);
    }
}
