/*
 * Column header texts for an employee contribution summary grid. The money headers end in "(£)",
 * so code that finds a column by its header must include that suffix exactly.
 */
namespace DraleRix.Pensions.Constants
{
    public class EmployeeAutoEnrolmentContributionSummaryDataGridColumnHeaders
    {
        public const string strSTAFF_NO = "Staff No";
        public const string strFORENAMES = "Forenames";
        public const string strSURNAME = "Surname";
        /// <summary>
        /// strPAYWM is the field whose text is "Pay Period".
        /// </summary>
        public const string strPAYWM = "Pay Period";
        public const string strPAY_FREQUENCY = "Pay Frequency";
        public const string strQUALIFYING_EARNINGS = "Qualifying Earnings (£)";
        public const string strPENSIONABLE_PAY = "Pensionable Pay (£)";
        public const string strEMPLOYEE_CONTRIBUTION = "Employee Contribution (£)";
        public const string strEMPLOYER_CONTRIBUTION = "Employer Contribution (£)";
        public const string strAVC_CONTRIBUTION = "AVC Contribution (£)";
        public const string strSALARY_SACRIFICE = "Salary Sacrifice";
    }
}
