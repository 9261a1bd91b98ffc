/*
 * Lists eight portal roles as text, from none and registrant through the portal and company levels
 * to employee. The company roles run from administrator to editor to reader, while the portal
 * roles stop at editor.
 */
namespace DraleRix.Portal.Constants
{
    public class Role
    {
        #region Constants
            public const string strNONE = "None";
            public const string strREGISTRANT = "Registrant";
            public const string strPORTAL_ADMIN = "Portal Administrator";
            public const string strPORTAL_EDITOR = "Portal Editor";
            public const string strCOMPANY_ADMIN = "Company Administrator";
            public const string strCOMPANY_EDITOR = "Company Editor";
            public const string strCOMPANY_READER = "Company Reader";
            public const string strEMPLOYEE = "Employee";
        #endregion Constants
    }
}
