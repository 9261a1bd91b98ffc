/*
 * Holds three audit sub-category labels, each equal in text to the matching AccountType value.
 */
namespace GalneRen.Payroll.Constants
{
    public class AuditSubCategory
    {

        public const string strRTI = "RTI";
        public const string strNEST = "NEST";
        public const string strPensionSync = "Pension Sync";

    }
}
