/*
 * Holds three audit category labels; strPortal has the same text as AccountType.strPortal.
 */
namespace GalneRen.Payroll.Constants
{
    public  class AuditCategory
    {
        public const string strHMRC = "HMRC";
        public const string strPension = "Pension";
        public const string strPortal = "Portal";
    }
}
