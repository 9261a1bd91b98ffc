/*
 * Column header texts for an employee summary grid. strFORENAME is singular but its text is
 * "Forenames"; the percentage headers use the short forms "Ee %" and "Er %".
 */
namespace DraleRix.Pensions.Constants
{
    public class EmployeeAutoEnrolmentSummaryDataGridColumnHeaders
    {
        public const string strSTAFF_NO = "Staff No";
        public const string strSURNAME = "Surname";
        public const string strFORENAME = "Forenames";
        public const string strAE_CATEGORY = "AE Category";
        public const string strPENSION_FUND = "Pension Fund";
        public const string strEMPLOYEE_PERCENTAGE = "Ee %";
        public const string strEMPLOYER_PERCENTAGE = "Er %";
        public const string strLATEST_ACTIVITY = "Latest Activity";
    }
}
