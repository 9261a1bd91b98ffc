using System; 

namespace GalneRen.Payroll.Calendar.Constants
{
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

    public class WeekInMonth
    {
        public const string strFIRST = "First";
        public const string strSECOND = "Second";
        public const string strTHIRD = "Third";
        public const string strFOURTH = "Fourth";
        public const string strLAST = "Last";
    }

    /// <summary>
    /// Fixed dates for two consecutive years. Each member with the _NEXT_YEAR suffix falls one year
    /// after its matching member. They need updating by hand.
    /// </summary>
    public class BankHoliday
    {
        public BankHoliday()
        { }

        /// <summary>
        /// Convert.ToDateTime parses using the current culture. These strings are day/month/year,
        /// so a month-first culture can throw or give another date, for example "01/05/2017" being
        /// read as 5 January.
        /// </summary>
        public static readonly DateTime dtmGOOD_FRIDAY = Convert.ToDateTime("14/04/2017");
        public static readonly DateTime dtmEASTER_MONDAY = Convert.ToDateTime("17/04/2017");
        public static readonly DateTime dtmEARLY_MAY_BANK_HOLIDAY = Convert.ToDateTime("01/05/2017");
        public static readonly DateTime dtmSPRING_BANK_HOLIDAY = Convert.ToDateTime("29/05/2017");
        public static readonly DateTime dtmSUMMER_BANK_HOLIDAY = Convert.ToDateTime("28/08/2017");
        public static readonly DateTime dtmCHRISTMAS_DAY = Convert.ToDateTime("25/12/2017");
        public static readonly DateTime dtmBOXING_DAY = Convert.ToDateTime("26/12/2017");
        public static readonly DateTime dtmNEW_YEARS_DAY = Convert.ToDateTime("01/01/2018");

        public static readonly DateTime dtmGOOD_FRIDAY_NEXT_YEAR = Convert.ToDateTime("30/03/2018");
        public static readonly DateTime dtmEASTER_MONDAY_NEXT_YEAR = Convert.ToDateTime("02/04/2018");
        public static readonly DateTime dtmEARLY_MAY_BANK_HOLIDAY_NEXT_YEAR = Convert.ToDateTime("07/05/2018");
        public static readonly DateTime dtmSPRING_BANK_HOLIDAY_NEXT_YEAR = Convert.ToDateTime("28/05/2018");
        public static readonly DateTime dtmSUMMER_BANK_HOLIDAY_NEXT_YEAR = Convert.ToDateTime("27/08/2018");
        public static readonly DateTime dtmCHRISTMAS_DAY_NEXT_YEAR = Convert.ToDateTime("25/12/2018");
        public static readonly DateTime dtmBOXING_DAY_NEXT_YEAR = Convert.ToDateTime("26/12/2018");
        public static readonly DateTime dtmNEW_YEARS_DAY_NEXT_YEAR = Convert.ToDateTime("01/01/2019");
    }


    public class ReenrolmentDateStatus
    {
        /// <summary>
        /// Empty string for when no alignment message applies.
        /// </summary>
        public const string None = "";
        public const string strNoDateAlignment = "There is no date that aligns with all pay frequencies in the company.";
        /// <summary>
        /// The single and multiple frequency messages currently have the same text.
        /// </summary>
        public const string strAlignmentForSinglePayFrequency = "Dates in green will avoid a pro rata pension calculation.";
        public const string strAlignmentForMultiplePayFrequencies = "Dates in green will avoid a pro rata pension calculation.";
    }
}
