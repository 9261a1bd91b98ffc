/*
 * Holds five header texts for the activity type grid: name, description, position relative to
 * payslip date, rescheduling action and default action.
 */
using System;

namespace DraleRix.WorkManagement.Constants
{
    public class LUActivityTypeDataGridViewHeaders
    {
        #region Constants
            public const string strNAME = "Name";
            public const string strDESCRIPTION = "Description";
            public const string strPOSITION_RELATIVE_TO_PAYSLIP_DATE = "Position Relative to Payslip Date";
            public const string strRESCHEDULE_ACTION = "Rescheduling Action";
            public const string strDEFAULT_ACTION = "Default Action";
        #endregion Constants
    }
}
