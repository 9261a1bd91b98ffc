using System;
using System.Collections.Generic;
using System.Linq;
using enumDayOfWeek = GalneRen.Payroll.Calendar.Enums.DayOfWeek;
using enumWeekInMonth = GalneRen.Payroll.Calendar.Enums.WeekInMonth;
using PayFrequency = GalneRen.Payroll.Enums.PayFrequency;
using GalneRen.Payroll.Calendar.Constants;
using System.Data.SqlClient;

namespace GalneRen.Generic
{
    /// <summary>
    /// Only a few members are static; the rest need an instance, even though they use no instance
    /// state.
    /// </summary>
    public class clsDate
    {
        /// <summary>
        /// Return the next payslip date based on pay frequency and the last payslip date.
        /// intLastPayslipDate: DateTime last payslip date.
        /// enmPayFrequency: enumPayFrequency pay frequency for this employee.
        /// </summary>
        /// <param name="dtmLastPayslipDate"></param>
        /// <param name="enmPayFrequency"></param>
        /// <returns></returns>
        public static DateTime GetNextPayslipDate(DateTime dtmLastPayslipDate, PayFrequency enmPayFrequency)
        {
            // If last pay date is null, exit with no result.
            if (dtmLastPayslipDate <= GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                throw (new System.ArgumentNullException("Last payslip date is null."));

            // If enmPayFrequency is null, exit with no result.
            if (enmPayFrequency == PayFrequency.PayFrequencyNone)
                throw (new System.ArgumentNullException("Pay frequency not provided."));

            // Calculate new date.
            DateTime dtmResult = new DateTime();
            // Week-based frequencies add a fixed number of days, while month-based ones use
            // AddMonths, which clamps to the month end: 31 Jan plus one month gives 28 or 29 Feb,
            // and the next call carries on from that day.
            switch (enmPayFrequency)
            {
                case PayFrequency.PayFrequencyMonthly: // Monthly
                    dtmResult = dtmLastPayslipDate.AddMonths(1); break;
                case PayFrequency.PayFrequencyWeekly: // Weekly
                    dtmResult = dtmLastPayslipDate.AddDays(7); break;
                case PayFrequency.PayFrequency2Weekly: // Two Weekly
                    dtmResult = dtmLastPayslipDate.AddDays(14); break;
                case PayFrequency.PayFrequency4Weekly: // Four Weekly
                    dtmResult = dtmLastPayslipDate.AddDays(28); break;
                case PayFrequency.PayFrequencyQuarterly: // Three Months
                    dtmResult = dtmLastPayslipDate.AddMonths(3); break;
                case PayFrequency.PayFrequencyHalfYearly: // Six Months
                    dtmResult = dtmLastPayslipDate.AddMonths(6); break;
                case PayFrequency.PayFrequencyAnnually: // 1 Year
                    dtmResult = dtmLastPayslipDate.AddMonths(12); break;
                // Any frequency not listed falls through and returns the default DateTime
                // (01/01/0001), not an exception.
                default: break;
            }

            // Return result.
            return (dtmResult);
        }

        /// <summary>
        /// clsDate.GetMonthAbbreviationFromTaxMonthNumber
        /// Get the month abbreviation for a Tax month.
        /// </summary>
        /// <param name="intTaxMonthNumber">(int) Tax month number of the date.</param>
        /// <returns>string</returns>
        public static string GetMonthAbbreviationFromTaxMonthNumber(int intTaxMonthNumber)
        {
            // Null check.
            if (intTaxMonthNumber == 0)
                throw (new System.ArgumentNullException("Tax month number is null."));
            // Only zero and values above 12 are rejected; a negative number reaches the switch and
            // returns an empty string.
            if (intTaxMonthNumber > 12)
                throw (new System.ArgumentOutOfRangeException("Tax month number is greater than 12."));

            // Tax month 1 is April because the tax year starts in April, so 10 to 12 map to
            // January to March of the following calendar year.
            switch (intTaxMonthNumber)
            {
                case 1: return "Apr";
                case 2: return "May";
                case 3: return "Jun";
                case 4: return "Jul";
                case 5: return "Aug";
                case 6: return "Sep";
                case 7: return "Oct";
                case 8: return "Nov";
                case 9: return "Dec";
                case 10: return "Jan";
                case 11: return "Feb";
                case 12: return "Mar";
                default: return ""; 
            }
        }

        /// <summary>
        /// clsDate.AddMonthsAndSubtractDays
        /// Return a seed date with the passed number of months added on and the passed number days subtracted from it.
        /// </summary>
        /// <param name="vdtmSeed">(DateTime) Date to manipulate.</param>
        /// <param name="vintMonthsToAdd">(int) Number of months to add on to date.</param>
        /// <param name="vintDaysToSubtract">(int) Number of days to subtract from date.</param>
        public DateTime AddMonthsAndSubtractDays(DateTime vdtmSeed, int vintMonthsToAdd, int vintDaysToSubtract)
        {
            // Add the months.
            DateTime dtmReturn = vdtmSeed.AddMonths(vintMonthsToAdd);
            // Subtract the days.
            dtmReturn = dtmReturn.AddDays(-1 * vintDaysToSubtract);
            // Return only the date portion of the result.
            return dtmReturn.Date;
        }

        #region Summer Time Fix Methods
        /// <summary>
        /// clsDate.GetDateOfFirstDayOfThemonth
        /// Return the entered date, but with the day part set to 1.
        /// Used for first day of the month summer time date.
        /// </summary>
        /// <param name="dtmDateInMonth">(DateTime) DateTime to get a new Date with</param>
        public DateTime GetDateOfFirstDayOfThemonth(DateTime dtmDateInMonth)
        {
            // Keeps the hour, minute and second of the input but drops milliseconds, and the Kind
            // always comes out as Unspecified.
            return new DateTime(
									dtmDateInMonth.Year, 
									dtmDateInMonth.Month,
									1,
                                    dtmDateInMonth.Hour,
                                    dtmDateInMonth.Minute,
                                    dtmDateInMonth.Second
								);
        }

        /// <summary>
        /// clsDate.GetDateOfLastDayOfTheMonth
        /// Return the entered date, but with the day part set to the last day of the month.  
        /// Used for last day of the month summer time date.
        /// </summary>
        /// <param name="dtmDateInMonth">(DateTime) DateTime to get a new Date with</param>
        public DateTime GetDateOfLastDayOfTheMonth(DateTime dtmDateInMonth)
        {
            // DaysInMonth handles leap years, so February gives the 29th in a leap year and the
            // 28th otherwise.
            return new DateTime(
                                    dtmDateInMonth.Year,
                                    dtmDateInMonth.Month,
                                    DateTime.DaysInMonth(dtmDateInMonth.Year, dtmDateInMonth.Month),
                                    dtmDateInMonth.Hour,
                                    dtmDateInMonth.Minute,
                                    dtmDateInMonth.Second
                                );
        }

        /// <summary>
        /// clsDate.GetDateOfSpecifiedDayInMonth
        /// Method to get a specified day in the month when passed the specified day's number.
        /// Used for date of the nth day in the month rule summer time date.
        /// </summary>
        /// <param name="dtmDateInMonth">(DateTime) The date you want the number of the day of of the week for</param>
        /// <param name="intSpecifiedDayNumber">(int) The day number that you want the date for</param>
        /// <returns>(DateTime) the date that falls into the specified day number in the month</returns>
        public DateTime GetDateOfSpecifiedDayInMonth(DateTime dtmDateInMonth, int intSpecifiedDayNumber)
        {
            // Dummy vars.
            int intDayToSet = 0;

            // Check that the specified day number is not greater that the number of days in the month, if it is set the intDayToSet 
            // variable to the number of days in the month, otherwise spec the variable to the specified day number.
            if (intSpecifiedDayNumber > DateTime.DaysInMonth(dtmDateInMonth.Year, dtmDateInMonth.Month))
                intDayToSet = DateTime.DaysInMonth(dtmDateInMonth.Year, dtmDateInMonth.Month);
            else 
                intDayToSet = intSpecifiedDayNumber;

            // A day number above the month length is clamped to the last day, for example 31 in
            // April gives 30 April; zero or a negative number makes the DateTime constructor
            // throw.
            return new DateTime(
                                    dtmDateInMonth.Year,
                                    dtmDateInMonth.Month,
                                    intDayToSet,
                                    dtmDateInMonth.Hour,
                                    dtmDateInMonth.Minute,
                                    dtmDateInMonth.Second
                                );
      }

        /// <summary>
        /// clsDate.GetDateOfSpecifiedWeekAndDayInTheWeekForNextMonth
        /// Method to get a specific week and day of He week for next date. Used for date of the nth day in the week 
        /// and nth week in the month, for next month from the specified month date.
        /// </summary>
        /// <param name="dtmDateThisMonth">(DateTime) the date whose week in the month and day of the week are used for next month</param>
        public DateTime GetDateOfSpecifiedWeekAndDayInTheWeekForNextMonth(DateTime dtmDateThisMonth)
        {
            // Dummy return date.
            DateTime dtmReturn = new DateTime();

            // Get the next month from the specified date, and convert into the enumerators.
            DateTime dtmNextMonthDate = dtmDateThisMonth.AddMonths(1);
            // The weekday and week-of-month come from the original date, not from next month, so
            // the same pattern (for example the second Tuesday) is carried forward into the next
            // month.
            enumDayOfWeek enmDayOfWeek = GetDayOfWeekEnumFromDate(dtmDateThisMonth);
            // Days 29 to 31 count as week 5, which maps to Last, so a date on the fifth occurrence
            // of a weekday becomes the last occurrence of that weekday next month.
            enumWeekInMonth enmWeek = GetWeekOfMonthEnumFromDate(dtmDateThisMonth);

            // If the week is the last week in the month, then we have to call GetDateOfLastOccurenceOfDayInMonth, else the method sis GetDateOfFirstOccurenceOfDayInMonth
            // then the resulting date is passed into GetDateOfDayInSpecifiedWeekOfMonth to get the date when passed the enmWeek
            if (enmWeek == enumWeekInMonth.Last)
                // Set return date to the last day of the week for this month from the passed month
                dtmReturn = GetDateOfLastOccurenceOfDayInMonth(dtmNextMonthDate.Year, dtmNextMonthDate.Month, enmDayOfWeek);
            else
            {
                // Set return date to the first day of the week for this month from the passed month.
                dtmReturn = GetDateOfFirstOccurenceOfDayInMonth(dtmNextMonthDate.Year, dtmNextMonthDate.Month, enmDayOfWeek);

                // Get date of Week In Month, given results of above call.
                dtmReturn = GetDateOfDayInSpecifiedWeekOfMonth(dtmReturn, enmWeek);
            }

            // Time of day is lost here because the helper methods build dates from year and month
            // only.
            return dtmReturn;
        }

        /// <summary>
        /// clsDates.GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth
        /// Method to get a specific week and day of the week for that month. Used for date of the 
        /// first Monday in the month summertime date rule, for the month containing the specified date.
        /// </summary>
        /// <param name="dtmDateInMonth">(DateTime) The date you want the number of the day of of the week for</param>
        /// <param name="enmWeekInMonth">(enumWeekInMonth) enumerator for the Week in the Month</param>
        /// <param name="enmDayOfWeek">(enumDayOfTheWeek) enumerator for the Day of the Week</param>
        public DateTime GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth(enumWeekInMonth enmWeekInMonth, enumDayOfWeek enmDayOfWeek, DateTime dtmDateInMonth)
        {
            // Dummy return date.
            DateTime dtmReturn = new DateTime();

            // If the week is the last week in the month, then we have to call GetDateOfLastOccurenceOfDayInMonth, else the method sis GetDateOfFirstOccurenceOfDayInMonth
            // then the resulting date is passed into GetDateOfDayInSpecifiedWeekOfMonth to get the date when passed the enmWeek
            if (enmWeekInMonth == enumWeekInMonth.Last)
                // Set return date to the last day of the week for this month from the passed month
                dtmReturn = GetDateOfLastOccurenceOfDayInMonth(dtmDateInMonth.Year, dtmDateInMonth.Month, enmDayOfWeek);
            else
            {
                // Set return date to the first day of the week for this month from the passed month.
                dtmReturn = GetDateOfFirstOccurenceOfDayInMonth(dtmDateInMonth.Year, dtmDateInMonth.Month, enmDayOfWeek);

                // Get date of Week In Month, given results of above call.
                dtmReturn = GetDateOfDayInSpecifiedWeekOfMonth(dtmReturn, enmWeekInMonth);
            }

            // The result is midnight on the found date; the time on dtmDateInMonth is not kept.
            return dtmReturn;
        }
        #endregion Summer Time Fix Methods

        #region Generic Shared Methods
        /// <summary>
        /// clsGeneric.GetDayOfWeekEnumFromDate
        /// Generic method to get the enumerator for the day of the week from a passed date, returns an enumDayOfTheWeek which is enumDayOfTheWeek.[Day of the week]
        /// </summary>
        /// <param name="dtmDateInMonth">(DateTime) The date you want the number of the day of of the week for</param>
        /// <returns>(enumDayOfTheWeek) the enumerator for the day of the week</returns>
        private enumDayOfWeek GetDayOfWeekEnumFromDate(DateTime dtmDateInMonth)
        {
            // Declare dummy variable to hold the day of the week enum.
            enumDayOfWeek enmDayOfWeekReturn = new enumDayOfWeek();

            // Get day of the week enum.
            switch (dtmDateInMonth.DayOfWeek.ToString())
            {
                // This matches on the English names produced by DayOfWeek.ToString(); enum names
                // do not depend on the current culture.
                case "Sunday": enmDayOfWeekReturn = enumDayOfWeek.Sunday; break;
                case "Monday": enmDayOfWeekReturn = enumDayOfWeek.Monday; break;
                case "Tuesday": enmDayOfWeekReturn = enumDayOfWeek.Tuesday; break;
                case "Wednesday": enmDayOfWeekReturn = enumDayOfWeek.Wednesday; break;
                case "Thursday": enmDayOfWeekReturn = enumDayOfWeek.Thursday; break;
                case "Friday": enmDayOfWeekReturn = enumDayOfWeek.Friday; break;
                case "Saturday": enmDayOfWeekReturn = enumDayOfWeek.Saturday; break;
            }

            // If no case matched, the result is the default value of the enum (0), whatever member
            // that happens to be.
            return enmDayOfWeekReturn;
        }

        /// <summary>
        /// clsGeneric.GetWeekOfMonthEnumFromDate
        /// Generic method to get the enumerator for the week of the month from a passed date, returns an enumWeekInMonth which is enumWeekInMonth.[Week in month].
        /// </summary>
        /// <param name="dtmDateInMonth">(DateTime) The date you want the number of the day of of the week for</param>
        /// <returns>(enumWeekInMonth) the enumerator for the week in the month</returns>
        private enumWeekInMonth GetWeekOfMonthEnumFromDate(DateTime dtmDateInMonth)
        {
            // Declare dummy variable to hold the week in the month enum.
            enumWeekInMonth enmWeekInMonthReturn = new enumWeekInMonth();

            // Get the week in the month enum.
			switch ((int)(Math.Ceiling((Convert.ToDouble(dtmDateInMonth.Day) / 7))))
            {
                // The week number is Ceiling(day / 7), so days 1-7 are week 1 and day 29 is week 5
                // (29/7 = 4.14, rounded up to 5).
                case 1: enmWeekInMonthReturn = enumWeekInMonth.First; break;
                case 2: enmWeekInMonthReturn = enumWeekInMonth.Second; break;
                case 3: enmWeekInMonthReturn = enumWeekInMonth.Third; break;
                case 4: enmWeekInMonthReturn = enumWeekInMonth.Fourth; break;
                // There is no case above 5 because the highest day, 31, gives Ceiling(4.43) = 5.
                case 5: enmWeekInMonthReturn = enumWeekInMonth.Last; break;
            }

            // The first and last occurrence loops below compare this text with
            // DayOfWeek.ToString(), so the conversion must give the exact English day name or the
            // loop never ends.
            return enmWeekInMonthReturn;
        }

        /// <summary>
        /// clsGeneric.GetDateOfFirstOccurenceOfDayInMonth,
        /// this method is used for the weekinthemonthdayoftheweek rule summer time FIX, to get the date of 
        /// the first occurence of the specified day in the specified month
        /// E.g. 1st tuesday in November, you can use this method.
        /// </summary>
        /// <param name="intYear">(int) the year for the dates</param>
        /// <param name="intMonth">(int) the montne for the dates</param>
        /// <param name="enmDayOfWeek">(enumDayOfTheWeek) the day of the week enum which is enumDayOfTheWeek.[Day of the week]</param>
        /// <returns>DateTime</returns>
        private DateTime GetDateOfFirstOccurenceOfDayInMonth(int intYear, int intMonth, enumDayOfWeek enmDayOfWeek)
        {
            // Set the return date to the first day of the year, and month, passed.
            DateTime dtmReturn = new DateTime(intYear, intMonth, 1);

            // Instantiate the day of week enum conversion class.
            Payroll.Calendar.EnumConversion.clsEnumConversion clsEnum = new Payroll.Calendar.EnumConversion.clsEnumConversion();
            // The first-occurrence search walks forward from the 1st, so the result always falls
            // on day 1 to day 7.
            string strDayOfWeek = "";
            // Use the enum conversion method to get the day of the week string for the passed day of the week.
            clsEnum.GetDayOfTheWeekStringFromEnum(enmDayOfWeek, ref strDayOfWeek);

            // Increment the date returned until we get the first occurance of the day of the week we have been passed for the month given.
            while (dtmReturn.DayOfWeek.ToString() != strDayOfWeek)
                // Add 1 day.
                dtmReturn = dtmReturn.AddDays(1);

            return dtmReturn;
        }

        /// <summary>
        /// clsGeneric.GetDateOfLastOccurenceOfDayInMonth,
        /// this method is used for the weekinthemonthdayoftheweek rule summer time FIX, to get the date of 
        /// the last occurence of the specified day in the specified month
        /// E.g. last tuesday in November, you can use this method.
        /// </summary>
        /// <param name="intYear">(int) the year for the dates</param>
        /// <param name="intMonth">(int) the montne for the dates</param>
        /// <param name="enmDayOfWeek">(enumDayOfTheWeek) the day of the week enum which is enumDayOfTheWeek.[Day of the week]</param>
        /// <returns>DateTime</returns>
        private DateTime GetDateOfLastOccurenceOfDayInMonth(int intYear, int intMonth, enumDayOfWeek enmDayOfWeek)
        {
            // Set the return date to the last day of the year, and month, passed.
            DateTime dtmReturn = new DateTime(intYear, intMonth, DateTime.DaysInMonth(intYear, intMonth));

            // Instantiate the day of week enum conversion class.
            Payroll.Calendar.EnumConversion.clsEnumConversion clsEnum = new Payroll.Calendar.EnumConversion.clsEnumConversion();
            // The last-occurrence search walks backward from the month end, so the result always
            // falls within the last seven days of the month.
            string strDayOfWeek = "";
            // Use the enum conversion method to get the day of the week string for the passed day of the week.
            clsEnum.GetDayOfTheWeekStringFromEnum(enmDayOfWeek, ref strDayOfWeek);

            // Decrement the date returned until we get the last occurance of the day of the week we have been passed for the month given
            while (dtmReturn.DayOfWeek.ToString() != strDayOfWeek)
                // Subtract 1 day.
                dtmReturn = dtmReturn.AddDays(-1);

            // Callers use this for Last rather than adding 28 days, because a fifth occurrence of
            // a weekday does not exist in every month.
            return dtmReturn;
        }


        /// <summary>
        /// clsGeneric.GetDateOfDayInSpecifiedWeekOfMonth,
        /// this method is used for the weekinthemonthdayoftheweek rule summer time FIX, to get the date of 
        /// the day of the week in the specifiec week number of the month given the date of the first occurance of the date in the
        /// for that month (that is, where the week number = 0)
        /// </summary>
        /// <param name="dtmDateInMonth">(DateTime) The first date of the week in the month</param>
        /// <param name="enmWeekInMonth">(enumWeekInMonth) enumerator for the Week in the Month</param>
        /// <returns>(DateTime) the date for the week number in the month</returns>
        private DateTime GetDateOfDayInSpecifiedWeekOfMonth(DateTime dtmDateInMonth, enumWeekInMonth enmWeekInMonth)
        {
            // Dummy return date
            DateTime dtmReturn = dtmDateInMonth;

            // The input must be the first occurrence of the weekday; each later week adds whole
            // weeks to it.
            switch (enmWeekInMonth)
            {
                // Return the first occurance of that day in that month (no change to the return date).
                // The case for last is handled in the method that calls this method
                case enumWeekInMonth.First: break;

                // Return the second occurance of that day in that month i.e. 7 days after the 1st occurance.
                case enumWeekInMonth.Second: 
                    // Second occurrence: first occurrence plus 7 days, for example 3rd becomes
                    // 10th.
                    dtmReturn = dtmDateInMonth.AddDays(7);
                    break;

                // Return the third occurance of that day in that month i.e. 14 days after the 1st occurance.
                case enumWeekInMonth.Third:
                    // Third occurrence: first occurrence plus 14 days.
                    dtmReturn = dtmDateInMonth.AddDays(14);
                    break;

                // Return the fourth occurance of that day in that month i.e. 21 days after the 1st occurance.
                case enumWeekInMonth.Fourth:
                    // Fourth occurrence: first occurrence plus 21 days, which is at most day 28,
                    // so it never runs into the next month.
                    dtmReturn = dtmDateInMonth.AddDays(21);
                    break;
            }

            // Last is not handled here and is returned unchanged, which is why callers resolve
            // Last before calling this method.
            return dtmReturn;
        }
        #endregion Generic Shared Methods

        #region Generic Checks
        /// <summary>
        /// Method used to check if a date falls on a working day or not:
        /// Is date is, returns (true), else returns (false)
        /// </summary>
        public bool DateFallsOnWorkingDay(DateTime dtmDate)
        {
            // Dummy return variable
            bool blnReturn = true;

            // ignore the time part of the passed date into this method
            dtmDate = dtmDate.Date;

            // Check if not weekend, that is not Saturday or Sunday, if not Saturday or sunday, then check for Year bank holiday
            if (dtmDate.DayOfWeek.ToString() == "Saturday")
                blnReturn = false;
            else if (dtmDate.DayOfWeek.ToString() == "Sunday")
                blnReturn = false;

            // Check new years day
            else if (dtmDate == BankHoliday.dtmNEW_YEARS_DAY)
                blnReturn = false;

            // Check Good Friday
            else if (dtmDate == BankHoliday.dtmGOOD_FRIDAY)
                blnReturn = false;

            // Check Easter Monday
            else if (dtmDate == BankHoliday.dtmEASTER_MONDAY)
                blnReturn = false;

            // Check early May
            else if (dtmDate == BankHoliday.dtmEARLY_MAY_BANK_HOLIDAY)
                blnReturn = false;

            // Check Spring Bank holiday
            else if (dtmDate == BankHoliday.dtmSPRING_BANK_HOLIDAY)
                blnReturn = false;

            // Check Summer bank holiday
            else if (dtmDate == BankHoliday.dtmSUMMER_BANK_HOLIDAY)
                blnReturn = false;

            // Check Christmas day
            else if (dtmDate == BankHoliday.dtmCHRISTMAS_DAY)
                blnReturn = false;

            // Check Boxing day
            else if (dtmDate == BankHoliday.dtmBOXING_DAY)
                blnReturn = false;

            // Check new years day
            else if (dtmDate == BankHoliday.dtmNEW_YEARS_DAY_NEXT_YEAR)
                blnReturn = false;

            // Check Good Friday
            else if (dtmDate == BankHoliday.dtmGOOD_FRIDAY_NEXT_YEAR)
                blnReturn = false;

            // Check Easter Monday
            else if (dtmDate == BankHoliday.dtmEASTER_MONDAY_NEXT_YEAR)
                blnReturn = false;

            // Check early May
            else if (dtmDate == BankHoliday.dtmEARLY_MAY_BANK_HOLIDAY_NEXT_YEAR)
                blnReturn = false;

            // Check Spring Bank holiday
            else if (dtmDate == BankHoliday.dtmSPRING_BANK_HOLIDAY_NEXT_YEAR)
                blnReturn = false;

            // Check Summer bank holiday
            else if (dtmDate == BankHoliday.dtmSUMMER_BANK_HOLIDAY_NEXT_YEAR)
                blnReturn = false;

            // Check Christmas day
            else if (dtmDate == BankHoliday.dtmCHRISTMAS_DAY_NEXT_YEAR)
                blnReturn = false;

            // Check Boxing day
            else if (dtmDate == BankHoliday.dtmBOXING_DAY_NEXT_YEAR)
                blnReturn = false;

            // Only the holiday dates held in BankHoliday for the current and next year are
            // checked; a date outside those two years is ruled out only when it falls on a
            // weekend.
            return blnReturn;
        }

        /// <summary>
        /// clsGeneric.GetFirstWorkingDayBeforeDate,
        /// Method used to get the first working day prior to the date passed.
        /// If the date passed falls on a working day it simply returns the date passed.
        /// Example, if bank holiday falls on a weekend, then you would have to backdate the date
        /// to the friday before, using this method, which will check, and back date the date passed
        /// back down to the first working day prior to the date.
        /// </summary>
        /// <param name="vdtmDate">(DateTimed) Date to check for</param>
        /// <returns>DateTime</returns>
        public DateTime GetFirstWorkingDayBeforeDate(DateTime vdtmDate)
        {
            // If the date falls on a working day, return the date, else backdate down the dates to find the first working day prior
            // to the date and return that date.
            while (!DateFallsOnWorkingDay(vdtmDate))
                // Subtract 1 day to find the workday.
                vdtmDate = vdtmDate.AddDays(-1);

            // Stepping back keeps going past weekends and holidays, so a Monday bank holiday
            // returns the Friday before.
            return vdtmDate;
        }
        
        /// <summary>
        /// clsGeneric.GetFirstWorkingDayAfterDate
        /// Method used to get the first working day on or after the date passed.
        /// If the date passed falls on a working day it simply returns the date passed.
        /// Example, if bank holiday falls on a weekend, then you would have to forward date the date
        /// to the monday after, using this method, which will check, and forward date date date passed
        /// to the the first working day after the date.
        /// </summary>
        /// <param name="vdtmDate">(DateTimed) Date to check for</param>
        /// <returns>DateTime</returns>
        public DateTime GetFirstWorkingDayAfterDate(DateTime vdtmDate)
        {
            // If the date falls on a working day, return the date, else forward date the date passed
            // to find the next working day, and return that date.
            while (!DateFallsOnWorkingDay(vdtmDate))
                // Add 1 day.
                vdtmDate = vdtmDate.AddDays(1);

            // Returns the input date itself, time of day included, when it is already a working
            // day.
            return vdtmDate;
        }

        /// <summary>
        /// clsDate.GetNthWorkingDayAfterDate
        /// Method used to get nth working day after the day passed. If the day passed is not a working day, then it will count that day
        /// as day (0), and from thereon find the nth working day after that date.
        /// E.g. use this method for statutory payment dependant on number of working days after the first day of incapacity rule for Sickness.
        /// </summary>
        /// <param name="vdtmDate">(DateTimed) Date to check for</param>
        /// <param name="vintNumberOfWorkingDays">(int) number of working days to get the date for</param>
        /// <returns>DateTime</returns>
        public DateTime GetNthWorkingDayAfterDate(DateTime vdtmDate, int vintNumberOfWorkingDays)
        {
            // Iterator
            int intIterator = 0;

            // Loop round method unti we have get the no of working days required.
            while (intIterator < vintNumberOfWorkingDays)
            {
                // Forward date by 1 day.
                vdtmDate = vdtmDate.AddDays(1);

                // If the date is a working day increment the iterator counter.
                if (DateFallsOnWorkingDay(vdtmDate))
                    intIterator = intIterator + 1;
            }

            // The start date is never counted and only the days after it are tested, so n = 1 from
            // a Friday gives the next Monday, or Tuesday if that Monday is a bank holiday. When n
            // is zero or negative the input is returned unchanged.
            return vdtmDate;
        }

        /// <summary>
        /// clsDate.GetNthWorkingDayBeforeDate
        /// Method used to get nth working day before the day passed. If the day passed is not a working day, then it will count that day
        /// as day (0), and from thereon find the nth working day before that date.
        /// E.g. use this method for the linked week enum settings for variable duration elements where you know the number of working days to add on or subtract.
        /// </summary>
        /// <param name="vdtmDate">(DateTimed) Date to check for</param>
        /// <param name="vintNumberOfWorkingDays">(int) number of working days to get the date for</param>
        /// <returns>DateTime</returns>
        public DateTime GetNthWorkingDayBeforeDate(DateTime vdtmDate, int vintNumberOfWorkingDays)
        {
            // Iterator
            int intIterator = 0;

            // Loop round method unti we have get the no of working days required.
            while (intIterator < vintNumberOfWorkingDays)
            {
                // Backdate by 1 day.
                vdtmDate = vdtmDate.AddDays(-1);

                // If the date is a working day increment the iterator counter.
                if (DateFallsOnWorkingDay(vdtmDate))
                    intIterator = intIterator + 1;
            }

            // Mirror of the forward count: n = 1 from a Monday gives the Friday before, skipping
            // any holidays on the way.
            return vdtmDate;
        }
        #endregion Generic Checks

        /// <summary>
        /// clsDates.GetNumberOfNonWorkingDaysBetweenDates
        /// To be used to get the number of non working days between dates, when the dates passed are in the same month.
        /// The from date must not be later than the to date.
        /// A non working day is a weekend day or a bank holiday.
        /// </summary>
        /// <param name="dtmFrom">(DateTime) the from date for the month.</param>
        /// <param name="dtmTo">(DateTime) the to date for the month.</param>
        /// <returns>(int)</returns>
        public int GetNumberOfNonWorkingDaysBetweenDates(DateTime dtmFrom, DateTime dtmTo)
        {
            // Counts the days from dtmFrom up to but not including dtmTo, so From = Sat 1st and To
            // = Mon 3rd gives 2.
            int intReturn = 0;
            // If dtmFrom is later than dtmTo the loop never reaches dtmTo, so the order rule in
            // the summary must be kept by the caller.
            int intIterator = 0;

            // Loop round until dtmFrom is the same as the dtmTo date
            while (dtmFrom.Date != dtmTo.Date)
            {
                // If the date is not a working day, then increment the count by 1
                if (!DateFallsOnWorkingDay(dtmFrom))
                    ++intIterator;

                // Increment dtmFrom by a day
                dtmFrom = dtmFrom.AddDays(1);
            }

            // Equal dates return 0 without testing any day.
            intReturn = intIterator;
            return intReturn;
        }

        /// <summary>
        /// clsDate.GetTaxWeekNumberFromDate
        /// Used to get the tax week number for the a date
        /// </summary>
        public int GetTaxWeekNumberFromDate(DateTime vdtmDate)
        {
            // Week 1 is the seven days starting at the tax year start, so day 0 to 6 gives 1 and
            // day 7 gives 2.
            int intReturn = 1;
            // Calculate the number of days difference between the vdtmDate and tax year start.
            int intNumOfDaysDiff = 0;
            // Casting TotalDays truncates toward zero, so a time of day on vdtmDate does not move
            // the week forward. A date before the start gives 0 or a negative number.
            intNumOfDaysDiff = (int)vdtmDate.Subtract(Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart).TotalDays;
            // For example, 20 days after the start: 20 / 7 = 2, plus 1 gives week 3.
            intReturn = (intNumOfDaysDiff / 7) + 1;
            return intReturn;
        }

        /// <summary>
        /// clsDate.GetMonthStartDateFromEndDate
        /// Will Get the Start Date for the Tax period passed
        /// </summary>
        public DateTime GetMonthStartDateFromEndDate(DateTime vdtmEndDate, int vintMonthNumber, DateTime vdtmMonthEndDate, bool vblnBeyondLastDayInFeb, bool vblnLeapYear, int vlngPayPeriodEndDateInMonth)
        {
            // This default is overwritten straight away by the line below.
            DateTime dtmReturn = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            // Previous month end date
            dtmReturn = vdtmEndDate.AddMonths(-1);
            // vintMonthNumber is a tax month (1 = April) and the cases follow the month lengths
            // listed beside them; months not listed, including 4, 5, 9, 10 and 12, get only the
            // final one-day step.
            switch (vintMonthNumber)
            {
                // For months with 30 days - 1-Apr, 3-Sep, 6-Jun, 8-Aug
                case 1:
                // For these months the start moves on two days from the previous end date in
                // total, but only when the month end date given falls on the 30th.
                case 3:
                case 6:
                case 8:
                    // If the pay period end falls on the last day of the month, then add 1 day
                    if (vdtmMonthEndDate.Day == 30)
                    {
                        // Together with the final step this gives two days.
                        dtmReturn = dtmReturn.AddDays(1);
                    }
                    // The result depends on vdtmMonthEndDate, not on vdtmEndDate, so both must
                    // refer to the same period.
                    break;

                // For February, need to take account of whether the pay period goes beyond the last day of the month and whether this is a leap year.
                case 11:
                    // If the pay period goes beyond the last day of the month and this is a leap year, add 2 days.
                    if (vblnBeyondLastDayInFeb && vblnLeapYear)
                        dtmReturn = dtmReturn.AddDays(2);

                    // If the pay period goes beyond the last day of the month and this is not a leap year, then check when the pay period end critera is, and add the appropriate days
                    else if (vblnBeyondLastDayInFeb && !vblnLeapYear)
                    {
                        // If matching the last day, then add 1 else add 3 days
                        if (vlngPayPeriodEndDateInMonth == 29)
                            dtmReturn = dtmReturn.AddDays(1);

                        else
                            dtmReturn = dtmReturn.AddDays(3);
                    }
                    // February without vblnBeyondLastDayInFeb adds no extra days before the final
                    // step.
                    break;

                // For months with 31 days - 2-May, 7-Jul
                case 2:
                case 7:
                    // These months take only the common one-day step.
                    break;
            }

            // Add 1 day to the date to get the start date for the date
            dtmReturn = dtmReturn.AddDays(1);
            // For example, an end date of 15 May (tax month 2) goes back to 15 April and then
            // forward to a start of 16 April.
            return dtmReturn;
        }

        /// <summary>
        /// clsDate.GetTaxYearFromDate
        /// Given a date, return the tax year from the date, e.g. 0708
        /// </summary>
        /// <param name="dtmDate">(DateTime) Date to pass to return the tax year from</param>
        /// <returns>(string) the tax year for the date passed.</returns>
        public string GetTaxYearFromDate(DateTime dtmDate)
        {
            // Gives two 2-digit years joined together, for example "0708" for a date in the
            // 2007-08 tax year.
            string strReturn = "";

            // Leap day cannot occur in the comparison year, so a 29 February date passed in would
            // throw when dtmCompareDate is built.
            string strFirstPart = "";
            // The year is offset by 2000, so years before 2000 give negative parts and years from
            // 2100 give three digits.
            string strSecondPart = "";

            // Tax year end date is 5th April hence
            DateTime dtmTaxYearEndDate = new DateTime(1804, 4, 6);

            // Must use a date with the same year for the compare to work
            DateTime dtmCompareDate = new DateTime(1804, dtmDate.Month, dtmDate.Day);

            // If the date is less than or equal to 5th April, then strFirstPpart is the year part of
            // the for date passed - 1, else it's the year, and strSecondPart is the year part of the 
            // date passed + 1.
            if (dtmCompareDate >= dtmTaxYearEndDate)
            {
                // On or after 6 April the tax year starts in this calendar year.
                strFirstPart = (dtmDate.Year - 2000).ToString("00");
                strSecondPart = (dtmDate.Year + 1 - 2000).ToString("00");
            }
            else
            {
                // From 1 January to 5 April the tax year began in the previous calendar year.
                strFirstPart = (dtmDate.Year - 1 - 2000).ToString("00");
                strSecondPart = (dtmDate.Year - 2000).ToString("00");
            }

            // Return result.
            strReturn = strFirstPart + strSecondPart;
            // Single-digit parts are zero-padded: 2007 gives "07" and 2008 gives "08", so the
            // result is "0708".
            return strReturn;
        }

        /// <summary>
        /// clsDate.IsLeapYear(DateTime)
        /// Return a boolean value of whether the year passed as part of the date parameter passed is a leap year.
        /// Overloaded method.
        /// </summary>
        /// <param name="vdtmDate">(DateTime)</param>
        /// <returns>(Boolean) true = year is a leap year, false = year is not a leap year.</returns>
        public bool IsLeapYear(DateTime vdtmDate)
        {
            // Gregorian rule: divisible by 4, except century years, which must be divisible by
            // 400; for example 1900 is not a leap year and 2000 is.
            if ((vdtmDate.Year % 4 == 0 && vdtmDate.Year % 100 != 0) || (vdtmDate.Year % 400 == 0))
                return true;
            else 
                return false;
        }

        /// <summary>
        /// clsDate.IsLeapYear(int)
        /// Return a boolean value of whether the year passed by the int parameter passed is a leap year.
        /// Overloaded method.
        /// </summary>
        /// <param name="vintYear">(int)</param>
        /// <returns>(Boolean) true = year is a leap year, false = year is not a leap year.</returns>
        public bool IsLeapYear(int vintYear)
        {
            // Same rule as the DateTime overload.
            if ((vintYear % 4 == 0 && vintYear % 100 != 0) || (vintYear % 400 == 0))
                return true;
            else
                return false;
        }

        /// <summary>
        /// clsDate.IsLeapDay
        /// Will return a boolean value indicating whether the date passed in the vdtmDate parameter is 
        /// the leap day in a leap year.
        /// </summary>
        /// <param name="vdtmDate">(DateTime) The date to check.</param>
        /// <returns>(Boolean) true = is the leap day in a leap year, false = not the leap day in a leap year</returns>
        public bool IsLeapDay(DateTime vdtmDate)
        {
            // Check if the date passed is the day 29th February.
            if (vdtmDate.Day == 29 && vdtmDate.Month == 2)
                return true;
            else 
                return false;
        }

        /// <summary>
        /// clsDate.IsDateTime(string)
        /// Returns true or false depending upon if the passed string looks like a date or not.
        /// </summary>
        /// <param name="strDate">(string) string to check for .</param>
        /// <returns>(bool)</returns>
        public static bool IsDateTime(string strDate)
        {
            // TryParse uses the current culture, so the same string can pass on one machine and
            // fail on another.
            DateTime dtmDummy;
            // Attempt to create a new datetime from the passed strDate
            return (DateTime.TryParse(strDate, out dtmDummy));
        }

        /// <summary>
        /// clsGeneric.IsDateTime(string, string)
        /// Returns true or false depending upon if the passed string strings like a date that is
        /// equal to or later than the second string passed.
        /// Overloaded method.  Either specify an early date to check for, or specify the highest date a field may hold
        /// </summary>
        /// <param name="strDate">(string) string to check for.</param>
        /// <param name="strEarliestDateAllowed">(string) earliest date allowed for the strDate param.</param>
        /// <returns>(bool)</returns>
        public static bool IsDateTime(string strDate, string strEarliestDateAllowed)
        {
            // A string that cannot be parsed becomes DateTime.MinValue here.
            DateTime dtmDummy;
            // Return false straight away if the strDate falls before the Earliest date.
            DateTime.TryParse(strDate, out dtmDummy);
            // An earliest-date string that cannot be parsed also becomes MinValue, so the lower
            // bound then has no effect.
            DateTime dtmEarliestDateAllowed;
            DateTime.TryParse(strEarliestDateAllowed, out dtmEarliestDateAllowed);
            // This check runs before the parse result is known; a string that cannot be parsed
            // reaches the final TryParse and returns false there.
            if (dtmDummy < dtmEarliestDateAllowed)
				return false;
			
            // Attempt to create a new datetime from the passed strDate
            return (DateTime.TryParse(strDate, out dtmDummy));
        }

        /// <summary>
        /// clsDate.IsDateTime
        /// Returns true or false depending upon if the passed DateTime datatype contains a valid date
        /// </summary>
        /// <param name="vdtmDate"></param>
        /// <returns></returns>
        public static bool IsDateTime(DateTime vdtmDate)
        {
            // Round-trips through ToString and TryParse in the current culture, so any DateTime
            // that formats and re-parses returns true, including MinValue.
            DateTime dtmDummy;
            // Attempt to create a new datetime from the passed strDate            
            return (DateTime.TryParse(Convert.ToString(vdtmDate), out dtmDummy));
        }

        /// <summary>
        /// clsGeneric.AGE
        /// Use to return the age in years of an employee based on a DateTime property of the Employee DOB.
        /// </summary>
        /// <param name="vdtmDOB">(datetime) Date of Birth</param>
        /// <param name="vdtmComparisonDate">(datetime) Date to compare the birthdate to - default is today</param>
        /// <param name="rintDays">(int) the days for the Age comparison as calculated</param>
        /// <returns>(int)</returns>
        public int Age(DateTime vdtmDOB, DateTime vdtmComparisonDate = default(DateTime), int rintDays = 0)
        {
            // return variable of the Age - in Years

            int intReturn = 0;

            // Holds the adjusted date of birth, to facilitate checks on leap years 

            DateTime dtmAdjustedDOB = DateTime.Today;

            // Holds the result of the calculation

            string strOutcome = "";

            // Set the DateSeparator for use in the method's calculations

            System.Globalization.CultureInfo strCultureInfo = System.Globalization.CultureInfo.CreateSpecificCulture("");
            // CreateSpecificCulture("") returns the invariant culture.
            System.Globalization.DateTimeFormatInfo strDateTimeFormatInfo = strCultureInfo.DateTimeFormat;

            // Holds the status of the birth-day

            bool blnIsPastbirthDay = false;

            // The separator is read but strOutcome is never used afterwards.
            strOutcome = strDateTimeFormatInfo.DateSeparator;


            // If the method is called without the date to compare to, populate it with Today as 

            // we only want to calculate the age

            if (vdtmComparisonDate == default(DateTime) || IsDateTime(vdtmComparisonDate.ToString()) == false)
                vdtmComparisonDate = System.DateTime.Today;

            // Initial assignment of the Age             

            intReturn = vdtmComparisonDate.Year - vdtmDOB.Year;

            // Set the status of the birthday

            if (vdtmComparisonDate < vdtmDOB.Date.AddYears(vdtmComparisonDate.Year - vdtmDOB.Year))
            {
                // The birthday for this year has not come yet, so one year is taken off the simple
                // difference in years.
                blnIsPastbirthDay = false;
                // For example, DOB 10 June 1990 compared on 1 June 2020 gives 30 - 1 = 29.
                intReturn--;
            }
            else
            {
                // Being on the birthday itself counts as past, so the full difference in years
                // stands.
                blnIsPastbirthDay = true;
            }

            // This next bit ensures that we are re-setting the baseseline date

            // when calculating the age.

            if (vdtmDOB.Day <= DateTime.DaysInMonth(vdtmComparisonDate.Year, vdtmDOB.Month))
            {
                // This is the birthday in the comparison year, used only for the day difference
                // below.
                dtmAdjustedDOB = new DateTime(vdtmComparisonDate.Year, vdtmDOB.Month, vdtmDOB.Day);
            }
            else
            {
                // A DOB day that does not fit the comparison year's month can only be 29 February
                // in a non-leap year.
                if (IsLeapYear(vdtmComparisonDate.Year) == false && IsLeapYear(vdtmDOB.Year) == true)
                {
                    // If the person's DOB is 29th Feb in a leap year and we are running the calc in a non leap-year.
                    // This causes this calc to resolve to March unless we check

                    if (vdtmDOB.Day == 29 && vdtmDOB.Month == 2)
                    {
                        // A 29 February birthday is mapped to 1 February here, so the day
                        // difference counts from 1 February.
                        dtmAdjustedDOB = new DateTime(vdtmComparisonDate.Year, vdtmDOB.Month, 1);
                    }
                    else
                    {
                        // This branch cannot be reached, because only 29 February fails the
                        // DaysInMonth test; it always returns to the DateTime constructor with a
                        // valid day.
                        dtmAdjustedDOB = new DateTime(vdtmComparisonDate.Year, vdtmDOB.Month, vdtmDOB.Day);
                    }
                }
            }

            // Calculate the difference in days between the adjusted baseline date and the current date

            // when calculating the age.

            TimeSpan diffResult = dtmAdjustedDOB - vdtmComparisonDate;
            // rintDays is a value parameter, so this day count is never passed back to the caller;
            // only the year count is returned.
            rintDays = (int)(diffResult.TotalDays);

            // To adjust the value of the Age (Years)outside the bounds of the Birthday line,

            // in the scenartio where we are comparing the future and past Birthday

            // when calculating age.

            if (blnIsPastbirthDay == false)
            {
                // Adding 365 ignores leap years.
                if (rintDays < 0)
                    rintDays = rintDays + 365;
            }

            // The age depends only on year and calendar day; the day calculation has no effect on
            // it.
            return intReturn;
        }

        /// <summary>
        /// clsDate.IsDateWithinCurrentTaxYear
        /// Will determine whether a date falls within the current tax year.
        /// </summary>
        /// <param name="vdtmDate">Date</param>
        /// <returns>Boolean indicating whether passed date is within the current tax year.</returns>
        public static bool IsDateWithinCurrentTaxYear(DateTime vdtmDate)
        {
            // Dummy return variable
            bool blnReturn = true;

            // Check date passed is before the tax year.
            if (vdtmDate < Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart)
                blnReturn = false;

            // Check date passed is greater than the tax year
            else if (vdtmDate > Payroll.clsConstTaxYear.clsDates.dtmTaxYearEnd)
                blnReturn = false;

            // Both bounds are inclusive and read from the shared tax year constants, so the result
            // follows whatever tax year is loaded there.
            return blnReturn;
        }

        /// <summary>
        /// clsdate.GetDateOfSpecifiedDayBeforeDate
        /// To get the date of the specified day before the date passed
        /// </summary>
        /// <param name="dtmStartDate"></param>
        /// <param name="enmSystemDayOfWeek"></param>
        /// <returns></returns>
        public static DateTime GetDateOfSpecifiedDayBeforeDate(DateTime dtmStartDate, DayOfWeek enmSystemDayOfWeek)
        {
            // The search starts the day before, so passing a date that already falls on the
            // requested weekday gives the date a full week earlier.
            try
            {
                // At most seven steps back are needed, because every weekday appears within seven
                // days.
                dtmStartDate = dtmStartDate.AddDays(-1);
                // This compares DayOfWeek values directly, so it does not depend on culture.
                while (dtmStartDate.DayOfWeek != enmSystemDayOfWeek)
                    dtmStartDate = dtmStartDate.AddDays(-1);
            }
            catch (Exception ex)
            {
                // throw ex resets the stack trace to this line.
                throw ex;
            }

            // The time of day on the input date is kept.
            return dtmStartDate;
        }

        /// <summary>
        /// clsdate.GetindexOfMaxDateInList
        /// To get the index of max date in the list of dates
        /// </summary>
        /// <param name="lstStringDates"></param>
        /// <returns></returns>
        public static int GetindexOfMaxDateInList(List<string> lstStringDates)
        {
            // The strings are compared as text, not as dates, so the order is right only for a
            // sortable format such as yyyy-MM-dd; "10/01/2020" sorts after "09/12/2021".
            int intReturn = 0;

            // An empty list makes Max throw InvalidOperationException, and a null list throws
            // ArgumentNullException.
            try
            {
                // IndexOf returns the first match, so with duplicate maximums the earliest index
                // is returned.
                intReturn = (lstStringDates.ToList().IndexOf(lstStringDates.Max()));
            }
            catch (Exception ex)
            {
                // Rethrowing this way loses the original stack trace.
                throw ex;
            }

            // The index refers to the list as passed in.
            return intReturn;
        }
    }
}
