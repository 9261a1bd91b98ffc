using System;
using DraleRix.Payroll;
using DraleRix.Payroll.Calendar.Constants;
using DraleRix.Payroll.Calendar.EnumConversion;
using DraleRix.Payroll.Calendar.Enums;
using DayOfWeek = DraleRix.Payroll.Calendar.Enums.DayOfWeek;
using WeekInMonth = DraleRix.Payroll.Calendar.Enums.WeekInMonth;

namespace DraleRix.Generic
{
    /// <summary>
    /// Date helpers for payroll: month boundaries, week-of-month patterns, working days against the
    /// fixed BankHoliday list, tax weeks and years, and ages.
    /// </summary>
    public class clsDate
    {
        /*
         * GetDateOfLastDayOfTheMonth: Gets the last day of the month from the date passed in
         * 
         * @param DateTime dtmDateInMonth
        *                Any date in the month we want the last day of that month
        * 
        * @return DateTime 
        *                Last day of the month of the @param
        * */
        public DateTime GetDateOfLastDayOfTheMonth(DateTime dtmDateInMonth)
        {
            // The time of day is carried over from the input. DaysInMonth follows leap years, so
            // February gives 28 or 29.
            return new DateTime(dtmDateInMonth.Year, dtmDateInMonth.Month, DateTime.DaysInMonth(dtmDateInMonth.Year, dtmDateInMonth.Month), dtmDateInMonth.Hour, dtmDateInMonth.Minute, dtmDateInMonth.Second);
        }

        /*
         * GetDateOfFirstDayOfThemonth: Gets the first day of the month from the date passed in
         * 
         * @param DateTime dtmDateInMonth
        *                Any date in the month we want the first day of that month
        * 
        * @return DateTime 
        *                First day of the month of the @param
        * */
        public DateTime GetDateOfFirstDayOfThemonth(DateTime dtmDateInMonth)
        {
            // Keeps the input's year, month and time of day; only the day changes, to 1.
            return new DateTime(dtmDateInMonth.Year, dtmDateInMonth.Month, 1, dtmDateInMonth.Hour, dtmDateInMonth.Minute, dtmDateInMonth.Second);
        }

        /*
         * GetDateOfSpecifiedDayInMonth: Gets the specified day in the month.  If the specified day is not in the month
         *                               eg. sleection 30 but the month is Feb, it returns the last day of the month
         * 
         * @param DateTime dtmDateInMonth
         *                Any date in the month we wish to retrieve a specified day from
         *              
         * @param int intSpecifiedDayNumber
         *                The day we wish to retrieve
         * 
         * @rtn DateTime
         *      The specified day from @param intSpecifiedDayNumber, in the month of @param dtmDateInMonth
         *      unless the day is beyond the last day of the month (eg. selection 30 in a month of Feb), then return last day of the month
         * */
        public DateTime GetDateOfSpecifiedDayInMonth(DateTime dtmDateInMonth, int intSpecifiedDayNumber)
        {
            int intSpecifiedDay = 0;
            // Clamp to the month length, e.g. 30 in a 28-day February gives 28. A day number below
            // 1 is not clamped and makes the DateTime constructor throw.
            if (intSpecifiedDayNumber > DateTime.DaysInMonth(dtmDateInMonth.Year, dtmDateInMonth.Month))
            {
                intSpecifiedDay = DateTime.DaysInMonth(dtmDateInMonth.Year, dtmDateInMonth.Month);   
            }
            else
            {
                intSpecifiedDay = intSpecifiedDayNumber;
            }
            return new DateTime(dtmDateInMonth.Year, dtmDateInMonth.Month, intSpecifiedDay, dtmDateInMonth.Hour, dtmDateInMonth.Minute, dtmDateInMonth.Second);
        }

        /*GetDateOfSpecifiedWeekAndDayInTheWeekForNextMonth: Gets the date from the week number (eg. second week), and the day in that week (eg. Monday)
        * for the next month by using the date following dtm
        * 
        * @param DateTime dtmDateThisMonth, the month the dates will be based off.  The returned date will be the following month
        *                                   using this dates values eg. First aganda date is 1st April - return the date corresponding to the 
        *                                   following month using April 1st values.  eg in the above example the selection defined by
        *                                   week and day would be for 1st May
        * @return DateTime
        *      A date dependant on the values within dtmDateThisMonth, for the next month
        * */
        public DateTime GetDateOfSpecifiedWeekAndDayInTheWeekForNextMonth(DateTime dtmDateThisMonth)
        {
            // Finds the same weekday in the same week position next month. Example: a Wednesday on
            // the 15th is in week 3, so it gives the third Wednesday of next month; days 29 to 31
            // give the last one. Only the year and month of the AddMonths result are used.
            DateTime dtmReturn = new DateTime();
            //Get the following month
            DateTime dtmDateNextMonth = dtmDateThisMonth.AddMonths(1);
            DayOfWeek enmDayOfWeek = GetDayOfWeekEnumFromDate(dtmDateThisMonth);
            WeekInMonth enmWeekInMonth = GetWeekOfMonthEnumFromDate(dtmDateThisMonth);
            // Last cannot be reached by adding whole weeks to the first occurrence, so it is
            // searched for backwards from the month end.
            if (enmWeekInMonth == WeekInMonth.Last)
            {
                dtmReturn = GetDateOfLastOccurenceOfDayInMonth(dtmDateNextMonth.Year, dtmDateNextMonth.Month, enmDayOfWeek);
            }
            else
            {
                dtmReturn = GetDateOfFirstOccurenceOfDayInMonth(dtmDateNextMonth.Year, dtmDateNextMonth.Month, enmDayOfWeek);
                // The first occurrence falls on day 1 to 7, so adding at most 21 days lands no
                // later than day 28 and stays in the month.
                dtmReturn = GetDateOfDayInSpecifiedWeekOfMonth(dtmReturn, enmWeekInMonth);  
            }
            return dtmReturn;
        }

        /*
        * GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth
        * 
        * @param WeekInMonth enmWeekInMonth, the week in the month we wish to return the date for
        * 
        * @param DayOfWeek enmDayOfWeek, the day of the we week we wish to return the date for
        * 
        * @param DateTime dtmDateInMonth, will contain any date from the month we wish to get the returned date for
        * @rtn DateTime
        *      the date from the week number (eg. second week), and the day in that week (eg. Monday)
        * */
        public DateTime GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth(WeekInMonth enmWeekInMonth, DayOfWeek enmDayOfWeek, DateTime dtmDateInMonth)
        {
            DateTime dtmReturn = new DateTime();
            // Same split as the next-month version: Last searches back from the month end, the
            // other weeks step whole weeks from the first occurrence.
            if (enmWeekInMonth == WeekInMonth.Last)
            {
                dtmReturn = GetDateOfLastOccurenceOfDayInMonth(dtmDateInMonth.Year, dtmDateInMonth.Month, enmDayOfWeek);
            }
            else
            {
                dtmReturn = GetDateOfFirstOccurenceOfDayInMonth(dtmDateInMonth.Year, dtmDateInMonth.Month, enmDayOfWeek);
                dtmReturn = GetDateOfDayInSpecifiedWeekOfMonth(dtmReturn, enmWeekInMonth);  
            }
            return dtmReturn;
        }

        /*
        * GetDayOfWeekEnumFromDate: Gets DayOfWeek enum from the date passed in
        * 
        * @param DateTime dtmDateInMonth, any date in the month the returned day of the week will be based off
        * @rtn DayOfWeek, the day of the week of the date provided
        * */
        private DayOfWeek GetDayOfWeekEnumFromDate(DateTime dtmDateInMonth)
        {
            DayOfWeek enmReturn = new DayOfWeek();
            // System.DayOfWeek.ToString gives the English member name whatever the culture, which
            // is what the DayOfTheWeek constants hold. A name matching no case would leave the
            // enum's default value.
            switch (dtmDateInMonth.DayOfWeek.ToString())
            {
                case DayOfTheWeek.strSUNDAY:
                    enmReturn = DayOfWeek.Sunday;
                    break;
                case DayOfTheWeek.strMONDAY:
                    enmReturn = DayOfWeek.Monday;
                    break;
                case DayOfTheWeek.strTUESDAY:
                    enmReturn = DayOfWeek.Tuesday;
                    break;
                case DayOfTheWeek.strWEDNESDAY:
                    enmReturn = DayOfWeek.Wednesday;
                    break;
                case DayOfTheWeek.strTHURSDAY:
                    enmReturn = DayOfWeek.Thursday;
                    break;
                case DayOfTheWeek.strFRIDAY:
                    enmReturn = DayOfWeek.Friday;
                    break;
                case DayOfTheWeek.strSATURDAY:
                    enmReturn = DayOfWeek.Saturday;
                    break;
            }
            return enmReturn;
        }

        /*
         * GetWeekOfMonthEnumFromDate: Gets the WeekInMonth enum from the date provided
         * 
         * @param DateTime dtmDateInMonth, any date in the month of the returned week in the month is wanted
         * @rtn WeekInMonth, Weeknumber in the month of the date provided
         * */
        private WeekInMonth GetWeekOfMonthEnumFromDate(DateTime dtmDateInMonth)
        {
            WeekInMonth enmReturn = new WeekInMonth();
            // Days 1 to 7 give 1, 8 to 14 give 2, 15 to 21 give 3, 22 to 28 give 4, and 29 to 31
            // give 5, treated as Last.
            switch ((int)Math.Ceiling(Convert.ToDouble(dtmDateInMonth.Day)/7.0))
            {
                case 1:
                    enmReturn = WeekInMonth.First;
                    break;
                case 2:
                    enmReturn = WeekInMonth.Second;
                    break;
                case 3:
                    enmReturn = WeekInMonth.Third;
                    break;
                case 4:
                    enmReturn = WeekInMonth.Fourth;
                    break;
                case 5:
                    enmReturn = WeekInMonth.Last;
                    break;
            }
            return enmReturn;
        }

        /*
         * GetDateOfFirstOccurenceOfDayInMonth: Gets the first occurrence of the specified day in the month
         * 
         * @param intYear, intMonth: The year and month in question, eg. first Monday in August 2016, pass in 2016 and 8
         * @param enmDayOfWeek, The day of the week in question, eg. Monday
         * @rtn DateTime: The returned date of the first occurrence of @param enmDayOfWeek in the month provided by @param intYear and @param intMonth
         * */
        private DateTime GetDateOfFirstOccurenceOfDayInMonth(int intYear, int intMonth, DayOfWeek enmDayOfWeek)
        {
            // The first matching weekday is at most six days after the 1st. The converter's string
            // must equal a System.DayOfWeek name, or no day ever matches.
            DateTime dtmReturn = new DateTime(intYear, intMonth, 1);//Note: only need to check up to seven days in
            clsEnumConversion enumConverter = new clsEnumConversion();
            string strDayOfTheWeek = "";
            enumConverter.GetDayOfTheWeekStringFromEnum(enmDayOfWeek, ref strDayOfTheWeek);
            while(dtmReturn.DayOfWeek.ToString() != strDayOfTheWeek)
            {
                dtmReturn = dtmReturn.AddDays(1);
            }
            return dtmReturn;
        }
      
        /*
         * GetDateOfLastOccurenceOfDayInMonth: Gets the last occurence of the specified day in the month
         * 
         * @param intYear, intMonth: The year and month in question, eg. last Monday in August 2016, pass in 2016 and 8
         * @param enmDayOfWeek, The day of the week in question, eg. Monday
         * @rtn DateTime: The returned date of the last occurrence of @param enmDayOfWeek in the month provided by @param intYear and @param intMonth
         * */
        private DateTime GetDateOfLastOccurenceOfDayInMonth(int intYear, int intMonth, DayOfWeek enmDayOfWeek)
        {
            // Steps back at most six days from the month's last day.
            DateTime dtmReturn = new DateTime(intYear, intMonth, DateTime.DaysInMonth(intYear, intMonth));
            clsEnumConversion enumConverter = new clsEnumConversion();
            string strDayOfTheWeek = "";
            enumConverter.GetDayOfTheWeekStringFromEnum(enmDayOfWeek, ref strDayOfTheWeek);
            while (dtmReturn.DayOfWeek.ToString() != strDayOfTheWeek)
            {
                dtmReturn = dtmReturn.AddDays(-1);
            }
            return dtmReturn;                
        }

        /*
         * GetDateOfDayInSpecifiedWeekOfMonth: Gets the date of the day in the week of the month as indicated by dtmDateInMonth param
         * 
         *  -For example:
         *      -Get the date of Monday in Week 2 of Sept 2016
         *      -Send in dtmDateInMonth eg. Monday 05/09/2016 (first Monday of the month)
         *      -Above date must be retrieved first using method GetDateOfFirstOccurenceOfDayInMonth
         *      -Then send that date in as dtmDateInMonth with a value of WeekInMonth.Second
         * 
         * @param DateTime dtmDateInMonth, the date returned must cover the week in the month, and the day in that week
         * @param WeekInMonth enmWeekInMonth, the week number we retrnig the date for (The returned date will fall in this week).
         *                  The day of the week is determined by the day of @param dtmDateInMonth
         * */
        private DateTime GetDateOfDayInSpecifiedWeekOfMonth(DateTime dtmDateInMonth, WeekInMonth enmWeekInMonth)
        {
            DateTime dtmReturn = dtmDateInMonth;
            // Last has no case and returns the input unchanged; both callers send Last to
            // GetDateOfLastOccurenceOfDayInMonth instead.
            switch (enmWeekInMonth)
            {
                case WeekInMonth.First:
                    break;
                case WeekInMonth.Second:
                    dtmReturn = dtmDateInMonth.AddDays(7);
                    break;
                case WeekInMonth.Third:
                    dtmReturn = dtmDateInMonth.AddDays(14);
                    break;
                case WeekInMonth.Fourth:
                    dtmReturn = dtmDateInMonth.AddDays(21);
                    break;
            }
            return dtmReturn;
        }

        /// <summary>
        /// Weekends and the sixteen BankHoliday dates are non-working; every other date, including
        /// one outside those holiday years, counts as working.
        /// </summary>
        public bool DateFallsOnWorkingDay(DateTime dtmDate)
        {
            bool blnReturn = true;
            // The holiday constants are at midnight, so the time of day is dropped before
            // comparing.
            dtmDate = dtmDate.Date;
            //Do not process away days submissions if these days fall on weekend.
            if (dtmDate.DayOfWeek.ToString()== "Saturday")
            {
                blnReturn = false;
            }
            else if (dtmDate.DayOfWeek.ToString()== "Sunday")
            {
                blnReturn = false;
            }
            else
            {
                if (dtmDate == BankHoliday.dtmNEW_YEARS_DAY)
                {
                    blnReturn = false;
                }
                else if (dtmDate == BankHoliday.dtmGOOD_FRIDAY)
                {
                    blnReturn = false;
                }
                else if (dtmDate == BankHoliday.dtmEASTER_MONDAY)
                {
                    blnReturn = false;
                }
                else if (dtmDate == BankHoliday.dtmEARLY_MAY_BANK_HOLIDAY)
                {
                    blnReturn = false;
                }
                else if (dtmDate == BankHoliday.dtmSPRING_BANK_HOLIDAY)
                {
                    blnReturn = false;
                }
                else if (dtmDate == BankHoliday.dtmSUMMER_BANK_HOLIDAY)
                {
                    blnReturn = false;
                }
                else if (dtmDate == BankHoliday.dtmCHRISTMAS_DAY)
                {
                    blnReturn = false;
                }
                else if (dtmDate == BankHoliday.dtmBOXING_DAY)
                {
                    blnReturn = false;
                }
                else if (dtmDate == BankHoliday.dtmNEW_YEARS_DAY_NEXT_YEAR)
                {
                    blnReturn = false;
                }
                else if (dtmDate == BankHoliday.dtmGOOD_FRIDAY_NEXT_YEAR)
                {
                    blnReturn = false;
                }
                else if (dtmDate == BankHoliday.dtmEASTER_MONDAY_NEXT_YEAR)
                {
                    blnReturn = false;
                }
                else if (dtmDate == BankHoliday.dtmEARLY_MAY_BANK_HOLIDAY_NEXT_YEAR)
                {
                    blnReturn = false;
                }
                else if (dtmDate == BankHoliday.dtmSPRING_BANK_HOLIDAY_NEXT_YEAR)
                {
                    blnReturn = false;
                }
                else if (dtmDate == BankHoliday.dtmSUMMER_BANK_HOLIDAY_NEXT_YEAR)
                {
                    blnReturn = false;
                }
                else if (dtmDate == BankHoliday.dtmCHRISTMAS_DAY_NEXT_YEAR)
                {
                    blnReturn = false;
                }
                else if (dtmDate == BankHoliday.dtmBOXING_DAY_NEXT_YEAR)
                {
                    blnReturn = false;
                }
            }
            return blnReturn;
        }

        /// <summary>
        /// If the input is already a working day it is returned as it is, because the loop tests
        /// the given date first.
        /// </summary>
        public DateTime GetFirstWorkingDayBeforeDate(DateTime vdtmDate)
        {
            //Loop back through days until we find a working day.
            while (!DateFallsOnWorkingDay(vdtmDate))
            {
                vdtmDate = vdtmDate.AddDays(-1);
            }               
            return vdtmDate;
        }

        public DateTime GetFirstWorkingDayAfterDate(DateTime vdtmDate)
        {
            //Loop forward through days until we find a working day.
            while (!DateFallsOnWorkingDay(vdtmDate))
            {
                vdtmDate = vdtmDate.AddDays(1);
            }               
            return vdtmDate;
        }

        /// <summary>
        /// Counting starts from the next day, so the start date never counts. A count of zero or
        /// less returns the input unchanged. Example: a Friday with 1 gives the Monday, if that
        /// Monday is not a listed holiday.
        /// </summary>
        public DateTime GetNthWorkingDayAfterDate(DateTime vdtmDate, int vintNumberOfWorkingDays)
        {
            int intCount = 0;
            //Loop forward through days until we find a working day, keeping track of total number of working days gone forward.
            while (intCount < vintNumberOfWorkingDays)
            {
                vdtmDate = vdtmDate.AddDays(1);
                if (DateFallsOnWorkingDay(vdtmDate))
                {
                    intCount++;
                }
            }               
            return vdtmDate;
        }

        /// <summary>
        /// Mirrors GetNthWorkingDayAfterDate going backwards; the start date is never counted.
        /// </summary>
        public DateTime GetNthWorkingDayBeforeDate(DateTime vdtmDate, int vintNumberOfWorkingDays)
        {
            int intCount = 0;
            //Loop back through days until we find a working day, keeping track of total number of working days gone back.
            while (intCount < vintNumberOfWorkingDays)
            {
                vdtmDate = vdtmDate.AddDays(-1);
                if (DateFallsOnWorkingDay(vdtmDate))
                {
                    intCount++;
                }
            }               
            return vdtmDate;
        }

        /// <summary>
        /// Checks dtmFrom inclusive up to dtmTo exclusive, by calendar date. Example: a Friday to
        /// the following Monday checks Friday, Saturday and Sunday and returns 2. A dtmTo on or
        /// before dtmFrom gives 0.
        /// </summary>
        public int GetNumberOfNonWorkingDaysBetweenDates(DateTime dtmFrom, DateTime dtmTo)
        {
            //Keep track of number of non-working days.
            int intCount = 0;
            while (dtmFrom.Date < dtmTo.Date)
            {
                if (!DateFallsOnWorkingDay(dtmFrom))
                {
                    intCount++;
                }
                dtmFrom = dtmFrom.AddDays(1);
            }
            return intCount;
        }

        /// <summary>
        /// Return the tax week number for a given date.
        /// </summary>
        /// <param name="vdtmDate">The date for which we wish to know the tax week number.</param>
        public int GetTaxWeekNumberFromDate(DateTime vdtmDate)
        {
            // Week 1 starts on clsConstTaxYear.dtmTaxYearStart. Example: 6 days after the start
            // gives 6 / 7 + 1 = 1, and 7 days after gives 2. The cast and the division both
            // truncate toward zero, so up to six days before the start also give 1.
            int intWeekNumber = 1; //Tax week/month no.
            int intDaysSinceStart = 0;
            
            //Take difference and return in number of days
            intDaysSinceStart = (int)(vdtmDate - clsConstTaxYear.dtmTaxYearStart).TotalDays;
            //Divide by 7 to give number of weeks (then remove any partial weeks using int).
            intWeekNumber = intDaysSinceStart / 7 + 1;
            
            return intWeekNumber;
        }

        /// <summary>
        /// Steps one calendar month back from the end date, adds extra days for some month numbers,
        /// then adds one day. AddMonths clamps to the shorter month, e.g. the 31st minus one month
        /// into a 30-day month gives the 30th.
        /// </summary>
        public DateTime GetMonthStartDateFromEndDate(DateTime vdtmEndDate, int vintMonthNumber, DateTime vdtmMonthEndDate, bool vblnBeyondLastDayInFeb, bool vblnLeapYear, int vlngPayPeriodEndDateInMonth)
        {
            DateTime dtmReturn = Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            //Take away 1 calendar month

            dtmReturn = vdtmEndDate.AddMonths(-1);

            // Month numbers 2 and 7, and any number without a case, get no extra days.
            switch (vintMonthNumber)
            {
                case 1:
                case 3:
                case 6:
                case 8:
                    // For month numbers 1, 3, 6 and 8, one extra day is added only when
                    // vdtmMonthEndDate falls on the 30th.
                    if (vdtmMonthEndDate.Day == 30)
                    {
                        dtmReturn = dtmReturn.AddDays(1);
                    }
                    break;
                case 11:
                    // Month 11 past the end of February gets 2 extra days in a leap year;
                    // otherwise 1 when the period end day is 29, else 3. The final one day below
                    // is added on top.
                    if (vblnBeyondLastDayInFeb && vblnLeapYear)
                    {
                        dtmReturn = dtmReturn.AddDays(2);
                    }
                    else if (vblnBeyondLastDayInFeb && !vblnLeapYear)
                    {
                        if (vlngPayPeriodEndDateInMonth == 29)
                        {
                            dtmReturn = dtmReturn.AddDays(1);
                        }
                        else
                        {
                            dtmReturn = dtmReturn.AddDays(3);
                        }
                    }
                    break;
                case 2:
                    break;
                case 7:
                    break;
            }

            //Add on 1 to get start date of following month
            dtmReturn = dtmReturn.AddDays(1);

            return dtmReturn;
        }

        /// <summary>
        /// Get tax year from date if date falls on/after 06/04/YYYY - we are currently in a new tax year i.e YYYY/YYYY + 1
        /// </summary>
        /// <param name="dtmDate"></param>
        /// <returns>A string representation of the tax year</returns>
        public string GetTaxYearFromDate(DateTime dtmDate)
        {
            // 1804 is a leap year, so a 29 February input still builds a valid comparison date.
            DateTime dateToTest = new DateTime(1804, 4, 6);
            //Using the tax year start date just compare the month and day specifically and make the year fixed to 1804
            DateTime taxyearStartDate =  new DateTime(1804, dtmDate.Month, dtmDate.Day);
            string strLowerTaxYear = "";
            string strHigherTaxYear = "";
            //Compare the tax year start date to the target date if the target date is greater than the tax year start we infer the year we are integer
            //with the year in both dates, then add that to the year before and year after to create the tax year string i.e 07/08/2016 will give
            //us the string of 1617
            if (taxyearStartDate >= dateToTest)
            {
                // The short year comes from subtracting 2000, e.g. 2016 gives "16" and the result
                // "1617".
                strLowerTaxYear = (dtmDate.Year - 2000).ToString("00");
                strHigherTaxYear = (dtmDate.Year + 1 - 2000).ToString("00");
            }
            //otherwise the date used is earlier in the year than the tax year start hence 01/01/2016 will give us 1516
            else
            {
                strLowerTaxYear = (dtmDate.Year - 1 - 2000).ToString("00");
                strHigherTaxYear = (dtmDate.Year - 2000).ToString("00");
            }
            return strLowerTaxYear + strHigherTaxYear;
        }

        public bool IsLeapYear(DateTime vdtmDate)
        {
            // Gregorian rule: 1900 is not a leap year, 2000 is.
            if ((vdtmDate.Year % 4 == 0 && vdtmDate.Year % 100 != 0) || (vdtmDate.Year % 400 == 0))
            {
                return true;
            }
            else
            {
                return false;
            }
        }
        
        public bool IsLeapYear(int vintYear)
        {
            if ((vintYear % 4 == 0 && vintYear % 100 != 0) || (vintYear % 400 == 0))
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        public bool IsLeapDay(DateTime vdtmDate)
        {
            if (vdtmDate.Day == 29 && vdtmDate.Month == 2)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Parses with the current culture's date formats.
        /// </summary>
        public static bool IsDateTime(string strDate)
        {
            DateTime dtTemp;
            return DateTime.TryParse(strDate, out dtTemp);
        }

        /// <summary>
        /// Calculate a person's age based on a given date of birth, and a comparison date (defaults to today's date if none provided.
        /// Also return the difference in days between their birthday and the comparison date.
        /// </summary>
        /// <param name="vdtmDOB">Date of Birth.</param>
        /// <param name="vdtmComparisonDate">Optional date to compare to Date of Birth, defaults to today.</param>
        /// <param name="rintDays">Number of days until/since the person's next/last birthday.</param>
        /// <returns>The person's age in years.</returns>
        public int Age(DateTime vdtmDOB, DateTime vdtmComparisonDate = new DateTime(), int rintDays = 0)
        {
            int intReturn = 0;
            DateTime dtmBirthday = DateTime.Today;
            string strSeparator = "";
            System.Globalization.CultureInfo ci = System.Globalization.CultureInfo.CreateSpecificCulture("");
            System.Globalization.DateTimeFormatInfo dfi = ci.DateTimeFormat;
            bool blnBirthDayPassed = false;

            strSeparator = dfi.DateSeparator;
            
            //If no comparison date was passed, use today's date.
            if (vdtmComparisonDate == default(DateTime) || !IsDateTime(vdtmComparisonDate.ToString()))
            {
                vdtmComparisonDate = DateTime.Today;
            }
            
            //Calculate age by taking the year of DOB away from the year of comparison.
            intReturn = vdtmComparisonDate.Year - vdtmDOB.Year;

            //If birthday falls after comparison date, age will actually be one less
            if (vdtmComparisonDate.Month < vdtmDOB.Month || (vdtmComparisonDate.Month == vdtmDOB.Month && vdtmComparisonDate.Day < vdtmDOB.Day))
            {
                blnBirthDayPassed = false;
                intReturn = intReturn - 1;
            }
            else
            {
                blnBirthDayPassed = true;
            }
            
            //Check we have a valid Day/Month (ie. not 29th Feb)
            if (vdtmDOB.Day <= DateTime.DaysInMonth(vdtmComparisonDate.Year, vdtmDOB.Month))
            {
                dtmBirthday = new DateTime(vdtmComparisonDate.Year, vdtmDOB.Month, vdtmDOB.Day);
            }
            else
            {
                //If this year is not a leap year, try and calculate birthday ignoring the day.
                if (!this.IsLeapYear(vdtmComparisonDate.Year) && this.IsLeapYear(vdtmDOB.Year))
                {
                    //Assume they were born on 1st Feb
                    if (vdtmDOB.Day == 29 && vdtmDOB.Month == 2)
                    {
                        dtmBirthday = new DateTime(vdtmComparisonDate.Year, vdtmDOB.Month, 1);
                    }
                    else
                    {
                        //Use the same Day/Month combination for birthday if valid, otherwise date will remain unchanged.
                        dtmBirthday = new DateTime(vdtmComparisonDate.Year, vdtmDOB.Month, vdtmDOB.Day);
                    }
                }
            }

            //Calculate number of days until/since birthday.


            rintDays = (int)((dtmBirthday - vdtmComparisonDate).TotalDays);
            //If birthday passed in comparison year, number of days will be squiffy, add 365 if this is the case.
            if (blnBirthDayPassed == false)
            {
                if (rintDays < 0)
                {
                    rintDays = rintDays + 365;
                }
            }

            return intReturn;
        }

        /// <summary>
        /// Both ends are inclusive: dates equal to dtmTaxYearStart or dtmTaxYearEnd are inside the
        /// tax year.
        /// </summary>
        public static bool IsDateWithinCurrentTaxYear(DateTime vdtmDate)
        {
            bool blnReturn = true;
            if (vdtmDate < clsConstTaxYear.dtmTaxYearStart)
            {
                blnReturn = false;
            }
            else if (vdtmDate > clsConstTaxYear.dtmTaxYearEnd)
            {
                blnReturn = false;
            }
            return blnReturn;
        }
    }

}
