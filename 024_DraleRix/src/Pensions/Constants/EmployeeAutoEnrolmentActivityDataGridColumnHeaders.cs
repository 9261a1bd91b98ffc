/*
 * Column header texts for an employee activity grid. Some field names differ from their text:
 * strPRP_START_DATE reads "Auto Enrolment Activity Date" and strACTIVITY_TYPE reads "Activity
 * Description".
 */
using System;

namespace DraleRix.Pensions.Constants
{
    public class EmployeeAutoEnrolmentActivityDataGridColumnHeaders
    {
        public const string strSTAFF_NO = "Staff No";
        public const string strFORENAMES = "Forenames";
        public const string strSURNAME = "Surname";
        public const string strDATE_CREATED = "Date Created";
        public const string strPRP_START_DATE = "Auto Enrolment Activity Date";
        public const string strACTIVITY_TYPE = "Activity Description";
        public const string strACTIVITY_ACTION = "Action";
    }
}
