/*
 * Numeric codes for scheduled activities: how far an activity has got, which state the activity
 * list filters on, how a recurring activity repeats, which action it runs, how it moves when
 * rescheduled, and the action list the activity list opens. ActivityRescheduleAction and
 * ActivityProgress past Scheduled take implicit values; the rest are explicit.
 */
namespace GalneRen.WorkManagement.Enums
{
    /// <summary>
    /// Starts at 1, so Complete is 6 and 0 names no progress.
    /// </summary>
    public  enum ActivityProgress
    {
        Scheduled = 1,
        In_Progress,
        On_Hold,
        Waiting_On_Customer,
        Waiting_On_Support,
        Complete 

    }
    /// <summary>
    /// Explicit values; All (0) and ActiveWarning are filters of the activity list, not stored states.
    /// </summary>
    public enum ActivityState
    {
        All = 0
        , Active = 1
        , Complete = 2
        , Warning = 3
        , ActiveWarning = 4
        , Archived = 5

    }

    public enum ActivityRecurringType
    {
        Weekly_Standard = 1
        , Monthly_Last_Day_Of_Month = 2
        , Monthly_Specific_Day_Number_In_Month = 3
        , Monthly_Specific_Day_Within_Week_Of_Month = 4
    }

    public enum ActivityAction
    {
        None = 0
        , RetrievePortalUpdates = 1
        , RetrievePensionUpdates = 2
        , ImportPayFromCSVTimesheet = 3
        , ProcessPayroll = 4
        , ProcessBACSExport = 5
        , PrintPayslips = 6
        , EmailPayslips = 7
        , RunAutomatedReports = 8
        , PublishPayrollOnPortal = 9
        , SubmitFPS = 10
        , SubmitEPS = 11
        , Submit_New_Members = 12
        , Submit_Contributions = 13
        , BuildInvoice = 14
        , ClosePayroll = 15
    }

    /// <summary>
    /// Implicit from Do_Nothing (0), the default, to Move_Relative_To_Payslip_Date (3).
    /// </summary>
    public enum ActivityRescheduleAction
    {
        Do_Nothing
        , Bring_Forward
        , Move_Back
        , Move_Relative_To_Payslip_Date
    }

    /// <summary>
    /// An activity's action (lngenmAction) as the activity list opens it; where the two meet the
    /// numbers are ActivityAction's.
    /// </summary>
    public enum Action
    {
        None = 0,
        PortalUpdates = 1,
        PensionUpdates = 2,
        PayImport = 3,
        ProcessCompany = 4,
        BACS = 5,
        /// <summary>
        /// No member is 6 or 15, the numbers of ActivityAction.PrintPayslips and ClosePayroll, and
        /// SyncCompany (16) and PayAll (17) lie past ActivityAction's last value.
        /// </summary>
        EmailPayslips = 7,
        AutomatedReport = 8,
        PortalSync = 9,
        RTIs = 10,
        EPSRTI = 11,
        SubmitNewJoiners = 12,
        SubmitContributions = 13,
        Invoice = 14,
        SyncCompany = 16,
        PayAll = 17
    }
}
