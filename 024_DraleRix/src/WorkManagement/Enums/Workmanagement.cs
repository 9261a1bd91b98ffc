using System;
using System.Linq;

namespace DraleRix.WorkManagement.Enums
{
    /// <summary>
    /// Specifies the state of the activity as a whole.
    /// </summary>
    public enum ActivityState
    {
        /// <summary>
        /// Ongoing Activity.
        /// </summary>
        Active = 1,

        /// <summary>
        /// Has Expired, has been completed or manually terminated.
        /// </summary>
        Complete = 2,

        /// <summary>
        /// Needs examination.
        /// </summary>
        Warning = 3

    };
    /// <summary>
    /// Specifies the status of the Activity.
    /// </summary>
    public enum ActivityProgress
    {

        /// <summary>
        /// Scheduled
        /// </summary>
        Scheduled = 1,


        /// <summary>
        /// In Progress
        /// </summary>
        In_Progress = 2,

        /// <summary>
        /// On Hold
        /// </summary>
        On_Hold = 3,

        /// <summary>
        ///  Waiting On Customer
        /// </summary>
        Waiting_On_Customer = 4,

        /// <summary>
        /// Waiting On Support
        /// </summary>
        Waiting_On_Support = 5,

        /// <summary>
        /// Complete
        /// </summary>
        Complete = 6,
    };

    /// <summary>
    /// Specifies the recurring sequence to use.
    /// </summary>
    public enum ActivityRecurringType
    {
        /// <summary>
        /// Weekly on a {day}, open {days} days.
        /// </summary>
        Weekly_Standard = 1,

        /// <summary>
        /// Monthly last day of every Month, open {days} days.
        /// </summary>
        Monthly_Last_Day_Of_Month = 2,

        /// <summary>
        /// Monthly on a specifed day {days}, open {days} days.
        /// </summary>
        Monthly_Specific_Day_Number_In_Month = 3,

        /// <summary>
        /// Monthly on a specified week number {number}, on a specified week day {day}, open {days} days.
        /// </summary>
        Monthly_Specific_Day_Within_Week_Of_Month = 4
    }

    /// <summary>
    /// Specifies what action should be performed when an activity is scheduled ont he same day as a holiday.
    /// </summary>
    public enum ActivityRescheduleAction
    {
        /// <summary>
        /// Do nothing.
        /// </summary>
        Do_Nothing = 0,
        /// <summary>
        /// Bring the activity forward.
        /// </summary>
        Bring_Forward = 1,
        /// <summary>
        /// Move the activity back.
        /// </summary>
        Move_Back = 2,
        /// <summary>
        /// Move the acttivity daysUntilRunDate days before the payslip date.
        /// </summary>
        Move_Relative_To_Payslip_Date = 3
    }

    /// <summary>
    /// Spcecifies the action performed by the activity. 
    /// </summary>
    public enum ActivityAction
    {
        /// <summary>
        /// None is 0, so an activity with no action set reads as None. The real actions are
        /// numbered from 1 to 13.
        /// </summary>
        None = 0,
        /// <summary>
        /// Check for updated in the Portal.
        /// </summary>
        RetrievePortalUpdates = 1,

        /// <summary>
        /// Check for updates in Pension Providers.
        /// </summary>
        RetrievePensionUpdates = 2,

        /// <summary>
        /// Backprocess data from CSVTimesheets.
        /// </summary>
        ImportPayFromCSVTimesheet = 3,

        /// <summary>
        /// Process a pay for the customer.
        /// </summary>
        ProcessPayroll = 4,

        /// <summary>
        /// Process the BACS files.
        /// </summary>
        ProcessBACSExport = 5,

        /// <summary>
        /// Print the pay for the customer.
        /// </summary>
        PrintPayslips = 6,

        /// <summary>
        /// Email the Pay for the customer.
        /// </summary>
        EmailPayslips = 7,

        /// <summary>
        /// Run reports for the customer.
        /// </summary>
        RunAutomatedReports = 8,

        /// <summary>
        /// Publish the Pay on Portal.
        /// </summary>
        PublishPayrollOnPortal = 9,

        /// <summary>
        /// Submit to HMRC the FPS for the pay related.
        /// </summary>
        SubmitFPS = 10,

        /// <summary>
        /// Submit to HMRC the EPS information.
        /// </summary>
        SubmitEPS = 11,

        /// <summary>
        /// Submit Newly Added members to the Pension Provider.
        /// </summary>
        Submit_New_Members = 12,

        /// <summary>
        /// Submit contributions to the pension provider.
        /// </summary>
        Submit_Contributions = 13,
    }
}
