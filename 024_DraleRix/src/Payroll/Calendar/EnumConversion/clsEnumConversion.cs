/*
 * Converts one-based integer codes to pay-calendar enum values, enum values to display text, and
 * picks which pay-period type applies. Each conversion method writes its result into a ref
 * argument and returns true whatever the input, so the return value is not a success signal. An
 * input outside the listed cases leaves the ref argument holding whatever the caller passed in.
 * The static GetPayPeriodPRPTypeReset instead chooses the period type, forcing TaxPeriod when the
 * period is aligned to the tax period. The class holds no fields, so the methods share no state
 * and can be called in any order.
 */
using DraleRix.AutoEnrolment.Enums;
using DraleRix.Payroll.Calendar.Enums;

namespace DraleRix.Payroll.Calendar.EnumConversion
{
    public class clsEnumConversion
    {
        /// <summary>
        /// Maps a one-based day number in which 1 is Sunday and 7 is Saturday, so 2 gives Monday
        /// and 6 gives Friday; 0, 8 or any negative number matches no case.
        /// </summary>
        public bool GetDayOfTheWeekEnumFromInt(int vintDayOfTheWeek, ref DayOfWeek renmDayOfTheWeek)
        {
            switch (vintDayOfTheWeek)
            {
                case 1:
                {
                    renmDayOfTheWeek = DayOfWeek.Sunday;
                    break;
                }
                case 2:
                {
                    renmDayOfTheWeek = DayOfWeek.Monday;
                    break;
                }
                case 3:
                {
                    renmDayOfTheWeek = DayOfWeek.Tuesday;
                    break;
                }
                case 4:
                {
                    renmDayOfTheWeek = DayOfWeek.Wednesday;
                    break;
                }
                case 5:
                {
                    renmDayOfTheWeek = DayOfWeek.Thursday;
                    break;
                }
                case 6:
                {
                    renmDayOfTheWeek = DayOfWeek.Friday;
                    break;
                }
                case 7:
                {
                    renmDayOfTheWeek = DayOfWeek.Saturday;
                    break;
                }
            }

            // Reached for matched and unmatched numbers alike, so a caller can only detect a bad
            // number by pre-setting the ref argument and comparing it afterwards.
            return true;
        }

        /// <summary>
        /// Static, unlike the other conversions here. When vblnPRPalignedToTaxPeriod is true,
        /// venmPayPeriodPRPType is ignored and TaxPeriod is written; when it is false, the supplied
        /// type is passed through unchanged. Both paths assign the ref argument and return true.
        /// </summary>
        public static bool GetPayPeriodPRPTypeReset(bool vblnPRPalignedToTaxPeriod,
            PayPeriodPRPType venmPayPeriodPRPType, ref PayPeriodPRPType renmPayPeriodPRPType)
        {
            if (vblnPRPalignedToTaxPeriod)
            {
                renmPayPeriodPRPType = PayPeriodPRPType.TaxPeriod;
            }
            else
            {
                renmPayPeriodPRPType = venmPayPeriodPRPType;
            }
            return true;
        }


        /// <summary>
        /// Numbers 1 to 4 map to First through Fourth, and 5 maps to Last rather than to a fifth
        /// position; any other number leaves renmWeekInMonth unchanged and still returns true.
        /// </summary>
        public bool GetWeekPositionInMonthEnumFromInt(int vintWeekInMonth, ref WeekInMonth renmWeekInMonth)
        {
            switch (vintWeekInMonth)
            {
                case 1:
                {
                    renmWeekInMonth = WeekInMonth.First;
                    break;
                }
                case 2:
                {
                    renmWeekInMonth = WeekInMonth.Second;
                    break;
                }
                case 3:
                {
                    renmWeekInMonth = WeekInMonth.Third;
                    break;
                }
                case 4:
                {
                    renmWeekInMonth = WeekInMonth.Fourth;
                    break;
                }
                case 5:
                {
                    renmWeekInMonth = WeekInMonth.Last;
                    break;
                }
            }

            return true;
        }

        /// <summary>
        /// Each listed day writes text identical to the enum member's name, for example Wednesday
        /// gives "Wednesday"; an unlisted value leaves rstrDay as passed.
        /// </summary>
        public bool GetDayOfTheWeekStringFromEnum(DayOfWeek venmDayOfTheWeek, ref string rstrDay)
        {
            switch (venmDayOfTheWeek)
            {
                case DayOfWeek.Sunday:
                {
                    rstrDay = "Sunday";
                    break;
                }
                case DayOfWeek.Monday:
                {
                    rstrDay = "Monday";
                    break;
                }
                case DayOfWeek.Tuesday:
                {
                    rstrDay = "Tuesday";
                    break;
                }
                case DayOfWeek.Wednesday:
                {
                    rstrDay = "Wednesday";
                    break;
                }
                case DayOfWeek.Thursday:
                {
                    rstrDay = "Thursday";
                    break;
                }
                case DayOfWeek.Friday:
                {
                    rstrDay = "Friday";
                    break;
                }
                case DayOfWeek.Saturday:
                {
                    rstrDay = "Saturday";
                    break;
                }
            }

            return true;
        }

        /// <summary>
        /// Shares its name with the day overload but takes a WeekInMonth, so the argument's type
        /// decides which overload runs. It writes the week position text, and Last gives "Last"
        /// rather than "Fifth".
        /// </summary>
        public bool GetDayOfTheWeekStringFromEnum(WeekInMonth venmWeekInMonth, ref string rstrWeek)
        {
            switch (venmWeekInMonth)
            {
                case WeekInMonth.First:
                {
                    rstrWeek = "First";
                    break;
                }
                case WeekInMonth.Second:
                {
                    rstrWeek = "Second";
                    break;
                }
                case WeekInMonth.Third:
                {
                    rstrWeek = "Third";
                    break;
                }
                case WeekInMonth.Fourth:
                {
                    rstrWeek = "Fourth";
                    break;
                }
                case WeekInMonth.Last:
                {
                    rstrWeek = "Last";
                    break;
                }
            }

            return true;
        }
    }
}
