/*
 * The holiday dates come in two sets of eight that the working-day check compares with a date
 * whose time has been removed. Static readonly fields are set once, in the order written, before
 * the class is first used. A string that doesn't fit the format makes ParseExact throw at that
 * point, and callers see it as a TypeInitializationException.
 */
using System;
using System.Globalization;

namespace DraleRix.Payroll.Calendar.Constants
{
    /// <summary>
    /// These day-first strings are parsed with a fixed format and the invariant culture, so the
    /// current culture does not change them. clsDate.DateFallsOnWorkingDay treats only
    /// these sixteen dates as holidays.
    /// </summary>
    public class BankHoliday
    {
        //Tax year
        //EASTER BASED DATES
        //
        //EASTER ONE

        public static readonly DateTime dtmGOOD_FRIDAY = DateTime.ParseExact("25/03/2016", "dd/MM/yyyy", CultureInfo.InvariantCulture); 
        /// <summary>
        /// Each parsed value has a zero time of day, so it can equal the midnight date the
        /// working-day check builds; DateTime equality compares ticks and ignores Kind.
        /// </summary>
        public static readonly DateTime dtmEASTER_MONDAY = DateTime.ParseExact("28/03/2016", "dd/MM/yyyy", CultureInfo.InvariantCulture); 
        public static readonly DateTime dtmEARLY_MAY_BANK_HOLIDAY = DateTime.ParseExact("02/05/2016", "dd/MM/yyyy", CultureInfo.InvariantCulture); 
        public static readonly DateTime dtmSPRING_BANK_HOLIDAY = DateTime.ParseExact("30/05/2016", "dd/MM/yyyy", CultureInfo.InvariantCulture); 
        public static readonly DateTime dtmSUMMER_BANK_HOLIDAY = DateTime.ParseExact("29/08/2016", "dd/MM/yyyy", CultureInfo.InvariantCulture); 
        public static readonly DateTime dtmCHRISTMAS_DAY = DateTime.ParseExact("27/12/2016", "dd/MM/yyyy", CultureInfo.InvariantCulture); 
        public static readonly DateTime dtmBOXING_DAY = DateTime.ParseExact("26/12/2016", "dd/MM/yyyy", CultureInfo.InvariantCulture); 
        /// <summary>
        /// DateFallsOnWorkingDay names each field in its own branch, so a new field here has no
        /// effect until a matching branch is added there.
        /// </summary>
        public static readonly DateTime dtmNEW_YEARS_DAY = DateTime.ParseExact("02/01/2017", "dd/MM/yyyy", CultureInfo.InvariantCulture); 

        //
        //EASTER TWO

        public static readonly DateTime dtmGOOD_FRIDAY_NEXT_YEAR = DateTime.ParseExact("14/04/2017", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        /// <summary>
        /// This second set covers the following year; any date in neither set gets only the
        /// Saturday and Sunday test.
        /// </summary>
        public static readonly DateTime dtmEASTER_MONDAY_NEXT_YEAR = DateTime.ParseExact("17/04/2017", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmEARLY_MAY_BANK_HOLIDAY_NEXT_YEAR = DateTime.ParseExact("01/05/2017", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmSPRING_BANK_HOLIDAY_NEXT_YEAR = DateTime.ParseExact("29/05/2017", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmSUMMER_BANK_HOLIDAY_NEXT_YEAR = DateTime.ParseExact("28/08/2017", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmCHRISTMAS_DAY_NEXT_YEAR = DateTime.ParseExact("25/12/2017", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmBOXING_DAY_NEXT_YEAR = DateTime.ParseExact("26/12/2017", "dd/MM/yyyy", CultureInfo.InvariantCulture);
        public static readonly DateTime dtmNEW_YEARS_DAY_NEXT_YEAR = DateTime.ParseExact("01/01/2018", "dd/MM/yyyy", CultureInfo.InvariantCulture);
    }
}
