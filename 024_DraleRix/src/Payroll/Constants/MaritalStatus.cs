/*
 * Lists four marital statuses as text, declared in alphabetical order.
 */
namespace DraleRix.Payroll.Constants
{
    public class MaritalStatus
    {
        public const string strDivorced = "Divorced";
        public const string strMarried = "Married";
        public const string strSingle = "Single";
        public const string strWidowed = "Widowed";
    }
}
