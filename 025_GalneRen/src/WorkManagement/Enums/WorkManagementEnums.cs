namespace GalneRen.WorkManagement.Enums
{
    /// <summary>
    /// Starts at 1, so a default of 0 is not a valid progress and must be treated as unset.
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
    /// Explicit values from 1. 0 has no name here.
    /// </summary>
    public enum ActivityState
    {
        Active = 1
        , Complete = 2
        , Warning = 3

    }

    /// <summary>
    /// Explicit values from 1. A default of 0 matches no recurrence type.
    /// </summary>
    public enum ActivityRecurringType
    {
        Weekly_Standard = 1
        , Monthly_Last_Day_Of_Month = 2
        , Monthly_Specific_Day_Number_In_Month = 3
        , Monthly_Specific_Day_Within_Week_Of_Month = 4
    }

    /// <summary>
    /// Every value is explicit, and None = 0 makes the default mean no action.
    /// </summary>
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
    /// Do_Nothing is 0, so the default reschedule leaves the activity where it is.
    /// </summary>
    public enum ActivityRescheduleAction
    {
        Do_Nothing
        , Bring_Forward
        , Move_Back
        , Move_Relative_To_Payslip_Date
    }
}
