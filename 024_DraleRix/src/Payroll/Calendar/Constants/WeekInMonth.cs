/*
 * Text labels for week positions in a month; clsDate uses the same-named enum instead.
 */
namespace DraleRix.Payroll.Calendar.Constants
{
    public class WeekInMonth
    {
        public const string strFIRST = "First";
        public const string strSECOND = "Second";
        public const string strTHIRD = "Third";
        public const string strFOURTH = "Fourth";
        public const string strLAST = "Last";
    }
}
