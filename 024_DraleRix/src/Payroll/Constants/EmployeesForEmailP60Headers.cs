/*
 * Holds five header texts for the grid of employees for emailed P60s; Forenames and Surname match
 * the same headers in the other grids.
 */
namespace DraleRix.Payroll.Constants
{
    public class EmployeesForEmailP60Headers
    {
        #region Constants
            public const string strForenames = "Forenames";
            public const string strSurname = "Surname";
            public const string strLatestPeriod = "Latest Pay Period";
            public const string strPayFrequency = "Pay Frequency";
            public const string strStatus = "Status";
        #endregion Constants
    }
}
