/*
 * Stored text values and grid captions for work management activities: the action an activity type
 * performs, an activity's progress, captions for two DataGridViews, day offsets relative to the
 * payslip date, and rescheduling choices. The action and progress values are written to database
 * columns as these exact strings, so changing a value's text stops it matching rows already stored
 * with the old text.
 */
using System;
using System.Linq;

namespace GalneRen.WorkManagement.Constants
{
     #region WorkManagement Constants (Database)

     /// <summary>
     /// This class contains all the constant values that will be put in the ActivityAction column in the tblWEActivityType (Database) (string)
     /// </summary>
     public class ActivityAction
     {
          /// <summary>
          /// Sixteen values counting strNONE; each is a spaced Title Case phrase, with FPS, EPS and
          /// BACS kept upper case inside them.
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
          public const string strBUILD_INVOICE = "Build Invoice";
          public const string strCLOSE_PAYROLL = "Close Payroll";
     }

     /// <summary>
     /// This class contains all the constant values that will be put in the ActivityProgress column in the tblWEActivity (Database) (string)
     /// </summary>
     public class ActivityProgress
     {
          /// <summary>
          /// Six progress values; strCOMPLETE is the only one naming finished work, the others
          /// cover scheduled, active, held and waiting work.
          /// </summary>
          public const string strSCHEDULED = "Scheduled";
          public const string strIN_PROGRESS = "In Progress";
          public const string strON_HOLD = "On Hold";
          public const string strWAITING_ON_CUSTOMER = "Waiting on Customer";
          public const string strWAITING_ON_SUPPORT = "Waiting on Support";
          public const string strCOMPLETE = "Complete";
     }
     #endregion // END WorkManagement Constants (Database)


     #region Header names for WorkManagement DataGridView (string)

     /// <summary>
     /// "Regarding" is the header for the Companies column in the WorkManagement DataGridView (string)
     /// </summary>
     public class ActivityDataGridViewHeaders
     {
          public const string strCOMPANY_NAME = "Regarding";
          public const string strSUBJECT = "Subject";
          public const string strASSIGNED_TO = "Assigned To";
          /// <summary>
          /// The caption states hours and minutes, so a value in this column is read as Hrs:Mins,
          /// with 90 minutes shown as 1:30.
          /// </summary>
          public const string strESTIMATED_DURATION = "Estimate (Hrs:Mins)";
          public const string strDUE_DATE = "Due Date";
          public const string strPROGRESS = "Progress";
          public const string strACTION = "Action";
     }
     #endregion  // END Header names for WorkManagement DataGridView (string)


     #region Header names for LUActivityType DataGridView (string)

     /// <summary>
     /// "Position Relative to Payslip Date" is the header for the PositionRelativeToPayslipDate column in the LUActivityType DataGridView (string)
     /// </summary>
     public class LUActivityTypeDataGridViewHeaders
     {
          public const string strNAME = "Name";
          public const string strDESCRIPTION = "Description";
          public const string strPOSITION_RELATIVE_TO_PAYSLIP_DATE = "Position Relative to Payslip Date";
          /// <summary>
          /// Caption over values taken from RescheduleAction below.
          /// </summary>
          public const string strRESCHEDULE_ACTION = "Rescheduling Action";
          public const string strDEFAULT_ACTION = "Default Action";
     }
     #endregion  // END Header names for LUActivityType DataGridView (string)


     #region ActivityType_PositionRelativeToPayslipDate (string)
     /// <summary>
     /// This class contains all the constant string values for the position of an activity relative to the payslip date (used to build up a list) (string)
     /// </summary>
     public class PositionRelativeToPayslipDate
     {
          /// <summary>
          /// Thirty-eight options in declaration order: thirty days before, the payslip date
          /// itself, and seven days after. The signed number in each text is the day offset, so -3
          /// Days is three days before the payslip date and +2 Days is two days after.
          /// </summary>
          public const string strMINUS_30_DAYS = "-30 Days";
          public const string strMINUS_29_DAYS = "-29 Days";
          public const string strMINUS_28_DAYS = "-28 Days";
          public const string strMINUS_27_DAYS = "-27 Days";
          public const string strMINUS_26_DAYS = "-26 Days";
          public const string strMINUS_25_DAYS = "-25 Days";
          public const string strMINUS_24_DAYS = "-24 Days";
          public const string strMINUS_23_DAYS = "-23 Days";
          public const string strMINUS_22_DAYS = "-22 Days";
          public const string strMINUS_21_DAYS = "-21 Days";
          public const string strMINUS_20_DAYS = "-20 Days";
          public const string strMINUS_19_DAYS = "-19 Days";
          public const string strMINUS_18_DAYS = "-18 Days";
          public const string strMINUS_17_DAYS = "-17 Days";
          public const string strMINUS_16_DAYS = "-16 Days";
          public const string strMINUS_15_DAYS = "-15 Days";
          public const string strMINUS_14_DAYS = "-14 Days";
          public const string strMINUS_13_DAYS = "-13 Days";
          public const string strMINUS_12_DAYS = "-12 Days";
          public const string strMINUS_11_DAYS = "-11 Days";
          public const string strMINUS_10_DAYS = "-10 Days";
          public const string strMINUS_9_DAYS = "-9 Days";
          public const string strMINUS_8_DAYS = "-8 Days";
          public const string strMINUS_7_DAYS = "-7 Days";
          public const string strMINUS_6_DAYS = "-6 Days";
          public const string strMINUS_5_DAYS = "-5 Days";
          public const string strMINUS_4_DAYS = "-4 Days";
          public const string strMINUS_3_DAYS = "-3 Days";
          public const string strMINUS_2_DAYS = "-2 Days";
          /// <summary>
          /// Singular Day here and at +1 Day; every other offset uses Days, so code parsing these
          /// texts has to accept both words.
          /// </summary>
          public const string strMINUS_1_DAY = "-1 Day";
          /// <summary>
          /// The only entry without a signed number; it stands for offset 0 when these texts are
          /// converted to days.
          /// </summary>
          public const string strPAYSLIP_DATE = "Payslip Date";
          public const string strPLUS_1_DAY = "+1 Day";
          public const string strPLUS_2_DAYS = "+2 Days";
          public const string strPLUS_3_DAYS = "+3 Days";
          public const string strPLUS_4_DAYS = "+4 Days";
          public const string strPLUS_5_DAYS = "+5 Days";
          public const string strPLUS_6_DAYS = "+6 Days";
          public const string strPLUS_7_DAYS = "+7 Days";
     }
     #endregion // END ActivityType_PositionRelativeToPayslipDate


     #region ActivityType_RescheduleAction (string)
     /// <summary>
     /// This class contains all the constant string values for the rescheduling action of an activity type (string)
     /// </summary>
     public class RescheduleAction
     {
          /// <summary>
          /// Each As Defined value keeps the set due date and says what happens when that date is a
          /// non-working day. With day 10 non-working and days 9 and 11 working, strNONE keeps 10,
          /// strBRING_FORWARD gives 9 and strMOVE_BACK gives 11.
          /// </summary>
          public const string strNONE = "As Defined. Leave Activity Due Date on Non-Working Day";
          public const string strBRING_FORWARD = "As Defined. Bring Activity Forward to First Working Day Before Due Date";
          public const string strMOVE_BACK = "As Defined. Move Activity Back to First Working Day After Due Date";
          /// <summary>
          /// The only value that begins Linked to Payslip Date instead of As Defined; it moves the
          /// activity with the payslip date rather than applying the working-day rules of the other
          /// three.
          /// </summary>
          public const string strRELATIVE_TO_PAYSLIP_DATE = "Linked to Payslip Date. Move Relative to Payslip Date";
     }
     #endregion // END ActivityType_RescheduleAction
}
