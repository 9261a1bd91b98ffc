/*
 * Absence and statutory payment kinds are held as full text labels rather than codes, so a stored
 * copy matches only when its text is identical.
 */
namespace GalneRen.Payroll.Constants
{
    public class AbsenceType
    {
        public const string strMaternityPay = "Statutory Maternity Pay";

        public const string strSharedParentalPay = "Statutory Shared Parental Pay";

        public const string strPaternityPay = "Statutory Paternity Pay";

        public const string strAdoptionPay = "Statutory Adoption Pay";

        public const string strSickPay = "Statutory Sick Pay";

        public const string strHoliday = "Holiday";

        public const string strAuthorisedHoliday = "Authorised Holiday";

        public const string strUnauthorisedHoliday = "Unauthorised Holiday";
        /// <summary>
        /// This value shares the words Shared Parental Pay with strSharedParentalPay, so a
        /// substring test on those words matches both.
        /// </summary>
        public const string strPartnerSharedParentalPay = "Partner Shared Parental Pay";

        public const string strKITDays = "Keep in Touch Days";
    }
}
