using System;

namespace DraleRix.Payroll.Calendar.Constants
{
    /// <summary>
    /// Convert.ToDateTime parses with the current culture, so these day-first strings need a
    /// day-first culture or type initialisation throws. clsDate.DateFallsOnWorkingDay treats only
    /// these sixteen dates as holidays.
    /// </summary>
    public class BankHoliday
    {
        //Tax year
        //EASTER BASED DATES
        //
        //EASTER ONE

        public static readonly DateTime dtmGOOD_FRIDAY = Convert.ToDateTime("25/03/2016"); 
        public static readonly DateTime dtmEASTER_MONDAY = Convert.ToDateTime("28/03/2016"); 
        public static readonly DateTime dtmEARLY_MAY_BANK_HOLIDAY = Convert.ToDateTime("02/05/2016"); 
        public static readonly DateTime dtmSPRING_BANK_HOLIDAY = Convert.ToDateTime("30/05/2016"); 
        public static readonly DateTime dtmSUMMER_BANK_HOLIDAY = Convert.ToDateTime("29/08/2016"); 
        public static readonly DateTime dtmCHRISTMAS_DAY = Convert.ToDateTime("27/12/2016"); 
        public static readonly DateTime dtmBOXING_DAY = Convert.ToDateTime("26/12/2016"); 
        public static readonly DateTime dtmNEW_YEARS_DAY = Convert.ToDateTime("02/01/2017"); 

        //
        //EASTER TWO

        public static readonly DateTime dtmGOOD_FRIDAY_NEXT_YEAR = Convert.ToDateTime("14/04/2017");
        public static readonly DateTime dtmEASTER_MONDAY_NEXT_YEAR = Convert.ToDateTime("17/04/2017");
        public static readonly DateTime dtmEARLY_MAY_BANK_HOLIDAY_NEXT_YEAR = Convert.ToDateTime("01/05/2017");
        public static readonly DateTime dtmSPRING_BANK_HOLIDAY_NEXT_YEAR = Convert.ToDateTime("29/05/2017");
        public static readonly DateTime dtmSUMMER_BANK_HOLIDAY_NEXT_YEAR = Convert.ToDateTime("28/08/2017");
        public static readonly DateTime dtmCHRISTMAS_DAY_NEXT_YEAR = Convert.ToDateTime("25/12/2017");
        public static readonly DateTime dtmBOXING_DAY_NEXT_YEAR = Convert.ToDateTime("26/12/2017");
        public static readonly DateTime dtmNEW_YEARS_DAY_NEXT_YEAR = Convert.ToDateTime("01/01/2018");
    }
}
