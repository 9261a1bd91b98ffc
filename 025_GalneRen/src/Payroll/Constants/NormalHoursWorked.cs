/*
 * Five hours-worked bands as labels: A to D rise from under 16 up to 30 or more, and E is Other.
 */
namespace GalneRen.Payroll.Constants
{
    public class NormalHoursWorked
    {
        public const string strNormalHoursWorkedA = "Less than 15.99";
        public const string strNormalHoursWorkedB = "16 to 23";
        public const string strNormalHoursWorkedC = "24 to 29";
        public const string strNormalHoursWorkedD = "30 or More";
        public const string strNormalHoursWorkedE = "Other";
    }
}
