/*
 * Names three audit categories as text; HMRC here is the same text as ContactType.strHMRC.
 */
namespace DraleRix.Payroll.Constants
{
    public class AuditCategory
    {
        #region Constants
            public const string strHMRC = "HMRC";
            public const string strPension = "Pension";
            public const string strPortal = "Portal";
        #endregion Constants
    }
}
