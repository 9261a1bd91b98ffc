/*
 * Account type names as fixed strings; the pension sync value contains a space.
 */
namespace DraleRix.Payroll.Constants
{
    public class AccountType
    {
        public const string strRTI = "RTI";
        public const string strPortal = "Portal";
        public const string strNEST = "NEST";
        public const string strPensionSync = "Pension Sync";
    }
}
