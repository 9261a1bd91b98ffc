using GalneRen.Reports.Enums;

namespace GalneRen.Payroll.Calendar.Enums
{
    /// <summary>
    /// Specifies the day of the week.
    /// </summary>
    public enum DayOfWeek
    {
        /// <summary>
        /// This numbering runs Sunday = 1 to Saturday = 7, while System.DayOfWeek runs Sunday = 0
        /// to Saturday = 6. Converting between them needs a shift of one; a plain cast is off by a
        /// day. The shared name also makes the two ambiguous where both namespaces are imported.
        /// </summary>
        Sunday = 1,
        Monday = 2,
        Tuesday = 3,
        Wednesday = 4,
        Thursday = 5,
        Friday = 6,
        Saturday = 7
    }

    public enum WeekInMonth
    {
        /// <summary>
        /// Last is 5, a separate choice from Fourth, so a month with four occurrences of a weekday
        /// still resolves Last to the final one.
        /// </summary>
        First = 1,
        Second = 2,
        Third =3,
        Fourth =4,
        Last = 5
    }

    public enum MonthlyPayslipDateSetting
    {
        /// <summary>
        /// Values are implicit from 0.
        /// </summary>
        LastDayOfMonth,
        DayOfMonth,
        DayOfSpecifiedWeekInMonth,
    }

    public enum CalendarType
    {
        /// <summary>
        /// None is 0, so an unset calendar has no type.
        /// </summary>
        None,
        ThreeYearReenrolment,
        Absence
    }

    public enum ModificationMode
    {
        /// <summary>
        /// UpdateAndDelete is 3.
        /// </summary>
        None,
        Insert,
        Update,
        UpdateAndDelete
    }

    /// <summary>
    /// How well the re-enrolment dates of a company's pay frequencies line up; the texts are in
    /// Calendar.EnumConversion.GetReenrolmentDateStatusStringFromEnum.
    /// </summary>
    public enum ReenrolmentDateStatus
    {
        None,
        NoDateAlignment,
        AlignmentForSinglePayFrequency,
        AlignmentForMultiplePayFrequencies
    }
}
