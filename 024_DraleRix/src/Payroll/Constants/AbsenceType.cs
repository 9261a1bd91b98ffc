/*
 * Lists absence and leave kinds as display text; the first five are the statutory payments, and
 * the rest are holiday variants and other leave.
 */
namespace DraleRix.Payroll.Constants
{
    public class AbsenceType
    {
        #region Constants

            public const string strMaternityPay = "Statutory Maternity Pay";
            public const string strSharedParentalPay = "Statutory Shared Parental Pay";
            public const string strPaternityPay = "Statutory Paternity Pay";
            public const string strAdoptionPay = "Statutory Adoption Pay";
            public const string strSickPay = "Statutory Sick Pay";

            /// <summary>
            /// No value from here on starts with Statutory, so a check for that prefix splits the
            /// two groups.
            /// </summary>
            public const string strHoliday = "Holiday";
            public const string strAuthorisedHoliday = "Authorised Holiday";
            public const string strUnauthorisedHoliday = "Unauthorised Holiday";
            public const string strPartnerSharedParentalPay = "Partner Shared Parental Pay";
            public const string strKITDays = "Keep in Touch Days";
        #endregion Constants
    }
}
