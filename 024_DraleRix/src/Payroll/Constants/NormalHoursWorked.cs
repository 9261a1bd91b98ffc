/*
 * Maps the members lettered A to E onto bands of hours as display text; the bounds exist only
 * inside the text, and no numeric range is stored here.
 */
namespace DraleRix.Payroll.Constants
{
    public class NormalHoursWorked
    {
        #region Constants
            public const string strNormalHoursWorkedA = "Less than 15.99";
            public const string strNormalHoursWorkedB = "16 to 23";
            public const string strNormalHoursWorkedC = "24 to 29";
            public const string strNormalHoursWorkedD = "30 or More";
            public const string strNormalHoursWorkedE = "Other";
        #endregion Constants
    }
}
