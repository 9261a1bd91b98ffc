/*
 * Names the actions an activity can carry out: retrieving updates, importing and processing pay,
 * exporting, delivering payslips, running reports, publishing, and submitting to HMRC and pension
 * providers.
 */
namespace DraleRix.WorkManagement.Constants
{
    public class ActivityAction
    {
        #region Constants
            /// <summary>
            /// Fourteen entries including none; each member name is its text in upper case with
            /// underscores, so Submit FPS is strSUBMIT_FPS.
            /// </summary>
            public const string strNONE = "None";
            public const string strRETRIEVE_PORTAL_UPDATES = "Retrieve Portal Updates";
            public const string strRETRIEVE_PENSION_UPDATES = "Retrieve Pension Updates";
            public const string strIMPORT_PAY_FROM_CSV_TIMESHEET = "Import Pay from CSV Timesheet";
            public const string strPROCESS_PAYROLL = "Process Payroll";
            public const string strPROCESS_BACS_EXPORT = "Process BACS Export";
            public const string strPRINT_PAYSLIPS = "Print Payslips";
            public const string strEMAIL_PAYSLIPS = "Email Payslips";
            public const string strRUN_AUTOMATED_REPORTS = "Run Automated Reports";
            public const string strPUBLISH_PAYROLL_ON_PORTAL = "Publish Payroll on Portal";
            public const string strSUBMIT_FPS = "Submit FPS";
            public const string strSUBMIT_EPS = "Submit EPS";
            public const string strSUBMIT_NEW_PENSION_MEMBERS = "Submit New Pension Members";
            public const string strSUBMIT_PENSION_CONTRIBUTIONS = "Submit Pension Contributions";
        #endregion Constants
    }
}
