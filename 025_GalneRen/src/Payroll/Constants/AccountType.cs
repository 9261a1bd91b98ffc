/*
 * Lists four account kinds as fixed label strings: RTI, Portal, NEST and Pension Sync.
 */
namespace GalneRen.Payroll.Constants
{
    public  class AccountType
    {
        public const string strRTI = "RTI";
        public const string strPortal = "Portal";
        public const string strNEST = "NEST";
        public const string strPensionSync = "Pension Sync";
    }
}
