/*
 * Converts between integers, enum values and display strings for payroll calendar code, and
 * applies one rule that picks the PRP period type. Each method is a self-contained switch with no
 * shared state, so the methods can be called in any order. The class holds no fields, so the
 * instance methods need an object only to be called. The bool-returning methods report their
 * result through a ref argument and return true whatever the input, so the return value does not
 * show whether a case matched; an unmatched input leaves the ref value as passed in.
 */
using GalneRen.Payroll.Calendar.Enums;
using GalneRen.Pensions.Enums;
using GalneRen.AutoEnrolment.Enums;

namespace GalneRen.Payroll.Calendar.EnumConversion
{
    public class clsEnumConversion
    {
        /// <summary>
        /// Maps 1 to Sunday through 7 to Saturday, so Sunday counts as the first day here; for
        /// example, 4 gives Wednesday. Any other int, such as 0 or 8, leaves renmDayOfTheWeek
        /// unchanged.
        /// </summary>
        public bool GetDayOfTheWeekEnumFromInt(int vintDayOfTheWeek, ref DayOfWeek renmDayOfTheWeek)
        {
            switch (vintDayOfTheWeek)
            {
                case 1: renmDayOfTheWeek = DayOfWeek.Sunday; break;
                case 2: renmDayOfTheWeek = DayOfWeek.Monday; break;
                case 3: renmDayOfTheWeek = DayOfWeek.Tuesday; break;
                case 4: renmDayOfTheWeek = DayOfWeek.Wednesday; break;
                case 5: renmDayOfTheWeek = DayOfWeek.Thursday; break;
                case 6: renmDayOfTheWeek = DayOfWeek.Friday; break;
                case 7: renmDayOfTheWeek = DayOfWeek.Saturday; break;
            }
            return true;
        }
        /// <summary>
        /// When the PRP is aligned to the tax period, the passed type is ignored and TaxPeriod is
        /// written; otherwise venmPayPeriodPRPType is copied through unchanged.
        /// </summary>
        public static bool GetPayPeriodPRPTypeReset(bool vblnPRPalignedToTaxPeriod, PayPeriodPRPType venmPayPeriodPRPType, ref PayPeriodPRPType renmPayPeriodPRPType)
        {
            if (vblnPRPalignedToTaxPeriod == true)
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
        /// Maps 1 to 4 onto First to Fourth, while 5 gives Last rather than a fifth position; other
        /// values leave renmWeekInMonth unchanged.
        /// </summary>
        public bool GetWeekPositionInMonthEnumFromInt(int vintWeekInMonth, ref WeekInMonth renmWeekInMonth)
        {
            switch (vintWeekInMonth)
            {
                case 1: renmWeekInMonth = WeekInMonth.First; break;
                case 2: renmWeekInMonth = WeekInMonth.Second; break;
                case 3: renmWeekInMonth = WeekInMonth.Third; break;
                case 4: renmWeekInMonth = WeekInMonth.Fourth; break;
                case 5: renmWeekInMonth = WeekInMonth.Last; break;
            }
            return true;
        }
        public bool GetDayOfTheWeekStringFromEnum(DayOfWeek venmDayOfTheWeek, ref string rstrDay)
        {
            switch (venmDayOfTheWeek)
            {
                case DayOfWeek.Sunday: rstrDay = "Sunday"; break;
                case DayOfWeek.Monday: rstrDay = "Monday"; break;
                case DayOfWeek.Tuesday: rstrDay = "Tuesday"; break;
                case DayOfWeek.Wednesday: rstrDay = "Wednesday"; break;
                case DayOfWeek.Thursday: rstrDay = "Thursday"; break;
                case DayOfWeek.Friday: rstrDay = "Friday"; break;
                case DayOfWeek.Saturday: rstrDay = "Saturday"; break;
            }

            return true;
        }
        /// <summary>
        /// This overload is picked by the WeekInMonth argument type and writes the week position
        /// word, so WeekInMonth.Last gives "Last".
        /// </summary>
        public bool GetDayOfTheWeekStringFromEnum(WeekInMonth venmWeekInMonth, ref string rstrWeek)
        {
            switch (venmWeekInMonth)
            {
                case WeekInMonth.First: rstrWeek = "First"; break;
                case WeekInMonth.Second: rstrWeek = "Second"; break;
                case WeekInMonth.Third: rstrWeek = "Third"; break;
                case WeekInMonth.Fourth: rstrWeek = "Fourth"; break;
                case WeekInMonth.Last: rstrWeek = "Last"; break;
            }

            return true;
        }
        /// <summary>
        /// Returns the message shown for a re-enrolment date status. Both alignment statuses share
        /// one text, and None or any unmatched value returns the empty string set at the start.
        /// </summary>
        public static string GetReenrolmentDateStatusStringFromEnum(ReenrolmentDateStatus venmReenrolmentDateStatus)
        {
            string strReenrolmentDateStatus = "";

            switch (venmReenrolmentDateStatus)
            {
                case ReenrolmentDateStatus.None: strReenrolmentDateStatus = ""; break;
                case ReenrolmentDateStatus.NoDateAlignment: strReenrolmentDateStatus = "There is no date that aligns with all pay frequencies in the company."; break;
                case ReenrolmentDateStatus.AlignmentForSinglePayFrequency: strReenrolmentDateStatus = "Dates in green will avoid a pro rata pension calculation."; break;
                case ReenrolmentDateStatus.AlignmentForMultiplePayFrequencies: strReenrolmentDateStatus = "Dates in green will avoid a pro rata pension calculation."; break;
            }
            return strReenrolmentDateStatus;
        }
    }
}
