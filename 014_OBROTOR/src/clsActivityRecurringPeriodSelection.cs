/*
 * Holds one recurring-activity schedule as plain settable properties with no logic of its own. The
 * properties cover a due date, a pay frequency, flags for weekly, last-day, specific-day,
 * week-in-month and payslip-aligned options, and the matching day and enum values.
 */
using System;
using Newtonsoft.Json;
using GalneRen.Payroll.Calendar.Enums;
using GalneRen.WorkManagement.Enums;


namespace BRASAVEL
{
    public class clsActivityRecurringPeriodSelection
    {
        public int intPKSection { get; set; }
        public int intPKCompany { get; set; }
        public DateTime dtmDueDate { get; set; }
        public int lngFKLUPayFrequency { get; set; }
        public string strPayFrequency { get; set; }
        public bool blnRecurringWeekly { get; set; }
        public string strWeeklyRecurringDay { get; set; }
        public bool blnLastDayOfMonth { get; set; }
        public bool blnSpecificDayOfMonth { get; set; }
        public bool blnSpecificDayOfWeekInMonth { get; set; }
        public bool blnAlignedWithPayslipDate { get; set; }
        public int intDayNumberOfMonth { get; set; }
        public int intPayWM { get; set; }
        public string strSpecificDayOfMonth { get; set; }
        public WeekInMonth enmWeekOfMonth { get; set; }
        /// <summary>
        /// The type is written out in full because System is imported, so a bare DayOfWeek would be
        /// ambiguous with System.DayOfWeek.
        /// </summary>
        public GalneRen.Payroll.Calendar.Enums.DayOfWeek enmDayOfWeekInMonth { get; set; }
        public ActivityRecurringType enmRecurringType { get; set; }
    }
}
