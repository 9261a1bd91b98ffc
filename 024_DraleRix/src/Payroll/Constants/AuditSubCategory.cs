/*
 * Names three audit subcategories as text; Pension Sync keeps the space that its member name
 * drops.
 */
namespace DraleRix.Payroll.Constants
{
    public class AuditSubCategory
    {
        #region Constants
            public const string strRTI = "RTI";
            public const string strNEST = "NEST";
            public const string strPensionSync = "Pension Sync";
        #endregion Constants
    }
}
