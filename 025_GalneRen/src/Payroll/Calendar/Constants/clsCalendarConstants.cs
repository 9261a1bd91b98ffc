/*
 * Holds fixed text and dates for a payroll calendar as constants and static fields: weekday names,
 * week-of-month names, two years of bank holidays, and status messages for choosing a re-enrolment
 * date. The types share no state and need no call order. The string constants are compiled into
 * the code that uses them, while the bank holiday dates are built once, when BankHoliday is first
 * used.
 */
using System; 
using System.Globalization;

namespace GalneRen.Payroll.Calendar.Constants
{
    /// <summary>
    /// These texts equal the member names of System.DayOfWeek, so DayOfWeek.ToString() output
    /// compares equal to them.
    /// </summary>
    public class DayOfTheWeek
    {
        public const string strSUNDAY = "Sunday";
        public const string strMONDAY = "Monday";
        public const string strTUESDAY = "Tuesday";
        public const string strWEDNESDAY = "Wednesday";
        public const string strTHURSDAY = "Thursday";
        public const string strFRIDAY = "Friday";
        public const string strSATURDAY = "Saturday";
    }

    /// <summary>
    /// Only four numbered weeks and Last are offered, so code that compares against these texts
    /// finds no Fifth.
    /// </summary>
    public class WeekInMonth
    {
        public const string strFIRST = "First";
        public const string strSECOND = "Second";
        public const string strTHIRD = "Third";
        public const string strFOURTH = "Fourth";
        public const string strLAST = "Last";
    }

    /// <summary>
    /// Every member is static, so the empty public constructor does nothing and no instance is
    /// needed to read the dates.
    /// </summary>
    public class BankHoliday
    {
        public BankHoliday()
        { }

        /// <summary>
        /// These strings are day/month/year and are parsed with a fixed format and the invariant
        /// culture, so the current culture does not change the dates they give.
        /// </summary>
        public static readonly DateTime dtmGOOD_FRIDAY = DateTime.ParseExact("14/04/2017", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmEASTER_MONDAY = DateTime.ParseExact("17/04/2017", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmEARLY_MAY_BANK_HOLIDAY = DateTime.ParseExact("01/05/2017", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmSPRING_BANK_HOLIDAY = DateTime.ParseExact("29/05/2017", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmSUMMER_BANK_HOLIDAY = DateTime.ParseExact("28/08/2017", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmCHRISTMAS_DAY = DateTime.ParseExact("25/12/2017", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmBOXING_DAY = DateTime.ParseExact("26/12/2017", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        /// <summary>
        /// If any string did not fit the exact format, ParseExact would throw during type
        /// initialisation, and every later use of BankHoliday would then raise
        /// TypeInitializationException.
        /// </summary>
        public static readonly DateTime dtmNEW_YEARS_DAY = DateTime.ParseExact("01/01/2018", "dd/MM/yyyy", CultureInfo.InvariantCulture);

        /// <summary>
        /// The same eight holidays one year later. Both sets are parsed from fixed literals, so
        /// neither moves forward as time passes, and later years need new fields.
        /// </summary>
        public static readonly DateTime dtmGOOD_FRIDAY_NEXT_YEAR = DateTime.ParseExact("30/03/2018", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmEASTER_MONDAY_NEXT_YEAR = DateTime.ParseExact("02/04/2018", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmEARLY_MAY_BANK_HOLIDAY_NEXT_YEAR = DateTime.ParseExact("07/05/2018", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmSPRING_BANK_HOLIDAY_NEXT_YEAR = DateTime.ParseExact("28/05/2018", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmSUMMER_BANK_HOLIDAY_NEXT_YEAR = DateTime.ParseExact("27/08/2018", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmCHRISTMAS_DAY_NEXT_YEAR = DateTime.ParseExact("25/12/2018", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmBOXING_DAY_NEXT_YEAR = DateTime.ParseExact("26/12/2018", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmNEW_YEARS_DAY_NEXT_YEAR = DateTime.ParseExact("01/01/2019", "dd/MM/yyyy", CultureInfo.InvariantCulture);
    }


    /// <summary>
    /// The two alignment messages have identical text, so a caller can tell single from multiple
    /// pay frequencies only by which constant it read, not by the message shown.
    /// </summary>
    public class ReenrolmentDateStatus
    {
        public const string None = "";
        public const string strNoDateAlignment = "There is no date that aligns with all pay frequencies in the company.";
        public const string strAlignmentForSinglePayFrequency = "Dates in green will avoid a pro rata pension calculation.";
        public const string strAlignmentForMultiplePayFrequencies = "Dates in green will avoid a pro rata pension calculation.";
    }
}
