/*
 * Day names spelled exactly as System.DayOfWeek.ToString() returns them, so clsDate can compare
 * them with a date's DayOfWeek text.
 */
namespace DraleRix.Payroll.Calendar.Constants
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
}
