/*
 * Converts work-management activity settings between enum or integer values and the fixed text
 * used to display them, in both directions. Every pair of methods uses identical strings, so a
 * value converted to text and back comes out unchanged. Each method writes its result into a ref
 * parameter and returns true in every case. An unknown input leaves the ref parameter exactly as
 * the caller passed it and is not signalled by the result. The class holds no state. Activity
 * actions and progress are handled as integers in some methods, while the reschedule-action
 * methods use the enum type directly.
 */
using System;
using System.Linq;

namespace GalneRen.WorkManagement.EnumConversion
{
    public class clsEnumConversion
    {
        /// <summary>
        /// Takes a plain int and compares it with each ActivityAction member cast to int. This
        /// matches on the enum's underlying numbers, so an integer stored elsewhere can be passed
        /// without casting it first.
        /// </summary>
        public bool GetActivityActionStringFromEnum(int venmActivityAction, ref string rstrActivityAction)
        {
            switch (venmActivityAction)
            {
                case (int)Enums.ActivityAction.None:
                    rstrActivityAction = "None";
                    break;
                case (int)Enums.ActivityAction.EmailPayslips:
                    rstrActivityAction = "Email Payslips";
                    break;
                case (int)Enums.ActivityAction.ImportPayFromCSVTimesheet:
                    rstrActivityAction = "Import Pay from CSV Timesheet";
                    break;
                case (int)Enums.ActivityAction.PrintPayslips:
                    rstrActivityAction = "Print Payslips";
                    break;
                case (int)Enums.ActivityAction.ProcessBACSExport:
                    rstrActivityAction = "Process BACS Export";
                    break;
                case (int)Enums.ActivityAction.ProcessPayroll:
                    rstrActivityAction = "Process Payroll";
                    break;
                case (int)Enums.ActivityAction.PublishPayrollOnPortal:
                    rstrActivityAction = "Publish Payroll on Portal";
                    break;
                case (int)Enums.ActivityAction.RetrievePensionUpdates:
                    rstrActivityAction = "Retrieve Pension Updates";
                    break;
                case (int)Enums.ActivityAction.RetrievePortalUpdates:
                    rstrActivityAction = "Retrieve Portal Updates";
                    break;
                case (int)Enums.ActivityAction.RunAutomatedReports:
                    rstrActivityAction = "Run Automated Reports";
                    break;
                // The label adds the word "Pension", which is not part of the member name. The
                // reverse method must keep exactly the same text.
                case (int)Enums.ActivityAction.Submit_Contributions:
                    rstrActivityAction = "Submit Pension Contributions";
                    break;
                // The label likewise includes "New Pension Members". That exact text is the key
                // the reverse method matches on.
                case (int)Enums.ActivityAction.Submit_New_Members:
                    rstrActivityAction = "Submit New Pension Members";
                    break;
                case (int)Enums.ActivityAction.SubmitEPS:
                    rstrActivityAction = "Submit EPS";
                    break;
                case (int)Enums.ActivityAction.SubmitFPS:
                    rstrActivityAction = "Submit FPS";
                    break;
                case (int)Enums.ActivityAction.BuildInvoice:
                    rstrActivityAction = "Build Invoice";
                    break;
                case (int)Enums.ActivityAction.ClosePayroll:
                    rstrActivityAction = "Close Payroll";
                    break;
            }
            return true;
        }

        /// <summary>
        /// The ref int is the first parameter and the string is the second, despite the prefixes in
        /// their names. The match is exact and case-sensitive, so "process payroll", null or any
        /// unknown text leaves the int as passed. The method still returns true, so a failed match
        /// is not signalled.
        /// </summary>
        public bool GetActivityActionEnumFromString(ref int venmActivityAction, string rstrActivityAction)
        {
            switch (rstrActivityAction)
            {
                case "None":
                    venmActivityAction = (int)Enums.ActivityAction.None;
                    break;
                case "Email Payslips":
                    venmActivityAction = (int)Enums.ActivityAction.EmailPayslips;
                    break;
                case "Import Pay from CSV Timesheet":
                    venmActivityAction = (int)Enums.ActivityAction.ImportPayFromCSVTimesheet;
                    break;
                case "Print Payslips":
                    venmActivityAction = (int)Enums.ActivityAction.PrintPayslips;
                    break;
                case "Process BACS Export":
                    venmActivityAction = (int)Enums.ActivityAction.ProcessBACSExport;
                    break;
                case "Process Payroll":
                    venmActivityAction = (int)Enums.ActivityAction.ProcessPayroll;
                    break;
                case "Publish Payroll on Portal":
                    venmActivityAction = (int)Enums.ActivityAction.PublishPayrollOnPortal;
                    break;
                case "Retrieve Pension Updates":
                    venmActivityAction = (int)Enums.ActivityAction.RetrievePensionUpdates;
                    break;
                case "Retrieve Portal Updates":
                    venmActivityAction = (int)Enums.ActivityAction.RetrievePortalUpdates;
                    break;
                case "Run Automated Reports":
                    venmActivityAction = (int)Enums.ActivityAction.RunAutomatedReports;
                    break;
                case "Submit Pension Contributions":
                    venmActivityAction = (int)Enums.ActivityAction.Submit_Contributions;
                    break;
                case "Submit New Pension Members":
                    venmActivityAction = (int)Enums.ActivityAction.Submit_New_Members;
                    break;
                case "Submit EPS":
                    venmActivityAction = (int)Enums.ActivityAction.SubmitEPS;
                    break;
                case "Submit FPS":
                    venmActivityAction = (int)Enums.ActivityAction.SubmitFPS;
                    break;
                case "Build Invoice":
                    venmActivityAction = (int)Enums.ActivityAction.BuildInvoice;
                    break;
                case "Close Payroll":
                    venmActivityAction = (int)Enums.ActivityAction.ClosePayroll;
                    break;
            }
            return true;
        }
        
        /// <summary>
        /// Progress arrives as an int cast from ActivityProgress. Underscores in member names
        /// become spaces in the text, and "On" becomes "on" in the two waiting states.
        /// </summary>
        public bool GetActivityProgressFromEnum(int venmActivityProgress, ref string rstrActivityProgress)
        {
            switch (venmActivityProgress)
            {
                case ((int)Enums.ActivityProgress.Complete):
                    rstrActivityProgress = "Complete";
                    break;
                case ((int)Enums.ActivityProgress.In_Progress):
                    rstrActivityProgress = "In Progress";
                    break;
                case ((int)Enums.ActivityProgress.On_Hold):
                    rstrActivityProgress = "On Hold";
                    break;
                case ((int)Enums.ActivityProgress.Scheduled):
                    rstrActivityProgress = "Scheduled";
                    break;
                case ((int)Enums.ActivityProgress.Waiting_On_Customer):
                    rstrActivityProgress = "Waiting on Customer";
                    break;
                case ((int)Enums.ActivityProgress.Waiting_On_Support):
                    rstrActivityProgress = "Waiting on Support";
                    break;
            }
            return true;
        }

        /// <summary>
        /// Unlike the progress-to-text method, the output here is the ActivityProgress enum itself,
        /// not an int. Callers holding an int must cast the result. An unmatched or null string
        /// leaves the ref enum unchanged.
        /// </summary>
        public bool GetActivityProgressEnumFromConstant(string vstrActivityProgress, ref Enums.ActivityProgress renmActivityProgress)
        {
            switch (vstrActivityProgress)
            {
                case ("Complete"):
                    renmActivityProgress = Enums.ActivityProgress.Complete;
                    break;
                case ("In Progress"):
                    renmActivityProgress = Enums.ActivityProgress.In_Progress;
                    break;
                case ("On Hold"):
                    renmActivityProgress = Enums.ActivityProgress.On_Hold;
                    break;
                case ("Scheduled"):
                    renmActivityProgress = Enums.ActivityProgress.Scheduled;
                    break;
                case ("Waiting on Customer"):
                    renmActivityProgress = Enums.ActivityProgress.Waiting_On_Customer;
                    break;
                case ("Waiting on Support"):
                    renmActivityProgress = Enums.ActivityProgress.Waiting_On_Support;
                    break;
            }
            return true;
        }

        /// <summary>
        /// Each label has two sentences. Three labels begin with "As Defined." and the
        /// payslip-relative one begins with "Linked to Payslip Date.". The full strings, including
        /// the full stops, are what the reverse method matches on.
        /// </summary>
        public bool GetRescheduleActionConstantFromEnum(Enums.ActivityRescheduleAction venmRescheduleAction, ref string rstrRescheduleAction)
        {
            switch (venmRescheduleAction)
            {
                case (Enums.ActivityRescheduleAction.Do_Nothing):
                    rstrRescheduleAction = "As Defined. Leave Activity Due Date on Non-Working Day";
                    break;
                case (Enums.ActivityRescheduleAction.Bring_Forward):
                    rstrRescheduleAction = "As Defined. Bring Activity Forward to First Working Day Before Due Date";
                    break;
                case (Enums.ActivityRescheduleAction.Move_Back):
                    rstrRescheduleAction = "As Defined. Move Activity Back to First Working Day After Due Date";
                    break;
                case (Enums.ActivityRescheduleAction.Move_Relative_To_Payslip_Date):
                    rstrRescheduleAction = "Linked to Payslip Date. Move Relative to Payslip Date";
                    break;
            }
            return true;
        }

        /// <summary>
        /// Needs the entire label exactly, with spaces, hyphen and full stops in place. Any
        /// difference, such as a missing final word, matches no case and leaves the ref enum
        /// untouched.
        /// </summary>
        public bool GetRescheduleActionEnumFromConstant(string vstrRescheduleAction, ref Enums.ActivityRescheduleAction renmRescheduleAction)
        {
            switch (vstrRescheduleAction)
            {
                case ("As Defined. Leave Activity Due Date on Non-Working Day"):
                    renmRescheduleAction = Enums.ActivityRescheduleAction.Do_Nothing;
                    break;
                case ("As Defined. Bring Activity Forward to First Working Day Before Due Date"):
                    renmRescheduleAction = Enums.ActivityRescheduleAction.Bring_Forward;
                    break;
                case ("As Defined. Move Activity Back to First Working Day After Due Date"):
                    renmRescheduleAction = Enums.ActivityRescheduleAction.Move_Back;
                    break;
                case ("Linked to Payslip Date. Move Relative to Payslip Date"):
                    renmRescheduleAction = Enums.ActivityRescheduleAction.Move_Relative_To_Payslip_Date;
                    break;
            }
            return true;
        }

        /// <summary>
        /// Covers only offsets from -7 to +7 days. For example, 3 gives "+3 Days" and -2 gives "-2
        /// Days", while 8 or -8 matches no case and leaves the ref string unchanged.
        /// </summary>
        public bool GetPositionRelativeToPayslipDateStringFromInt(int intDays, ref string rstrRelativePosition)
        {
            switch (intDays)
            {
                case (-7):
                    rstrRelativePosition = "-7 Days";
                    break;
                case (-6):
                    rstrRelativePosition = "-6 Days";
                    break;
                case (-5):
                    rstrRelativePosition = "-5 Days";
                    break;
                case (-4):
                    rstrRelativePosition = "-4 Days";
                    break;
                case (-3):
                    rstrRelativePosition = "-3 Days";
                    break;
                case (-2):
                    rstrRelativePosition = "-2 Days";
                    break;
                // Minus one and plus one use the singular "Day", so they do not follow the "n
                // Days" pattern of the other offsets.
                case (-1):
                    rstrRelativePosition = "-1 Day";
                    break;
                // An offset of zero is shown as "Payslip Date" rather than "0 Days".
                case (0):
                    rstrRelativePosition = "Payslip Date";
                    break;
                case (1):
                    rstrRelativePosition = "+1 Day";
                    break;
                case (2):
                    rstrRelativePosition = "+2 Days";
                    break;
                case (3):
                    rstrRelativePosition = "+3 Days";
                    break;
                case (4):
                    rstrRelativePosition = "+4 Days";
                    break;
                case (5):
                    rstrRelativePosition = "+5 Days";
                    break;
                case (6):
                    rstrRelativePosition = "+6 Days";
                    break;
                case (7):
                    rstrRelativePosition = "+7 Days";
                    break;
            }
            return true;
        }

        /// <summary>
        /// Reverses the mapping above and accepts only the exact fifteen labels. A sign is needed
        /// on nonzero values, so "3 Days" is not matched, and "+1 Days" is not matched either
        /// because it uses the plural. Unmatched text leaves intDays as passed, and the method
        /// still returns true.
        /// </summary>
        public bool GetPositionRelativeToPayslipDateIntFromString(string rstrRelativePosition, ref int intDays)
        {
            switch (rstrRelativePosition)
            {
                case ("-7 Days"):
                    intDays = -7;
                    break;
                case ("-6 Days"):
                    intDays = -6;
                    break;
                case ("-5 Days"):
                    intDays = -5;
                    break;
                case ("-4 Days"):
                    intDays = -4;
                    break;
                case ("-3 Days"):
                    intDays = -3;
                    break;
                case ("-2 Days"):
                    intDays = -2;
                    break;
                case ("-1 Day"):
                    intDays = -1;
                    break;
                // "Payslip Date" is the only text that yields zero.
                case ("Payslip Date"):
                    intDays = 0;
                    break;
                case ("+1 Day"):
                    intDays = 1;
                    break;
                case ("+2 Days"):
                    intDays = 2;
                    break;
                case ("+3 Days"):
                    intDays = 3;
                    break;
                case ("+4 Days"):
                    intDays = 4;
                    break;
                case ("+5 Days"):
                    intDays = 5;
                    break;
                case ("+6 Days"):
                    intDays = 6;
                    break;
                case ("+7 Days"):
                    intDays = 7;
                    break;
            }
            return true;
        }

    }
}
