/*
 * Lists five business forms as text; Company and Limited Company are separate entries, so an
 * equality check for one does not match the other.
 */
namespace DraleRix.Payroll.Constants
{
    public class BusinessType
    {
        #region Constants
            public const string strSoleTrader = "Sole Trader";
            public const string strPartnership = "Partnership";
            public const string strTrust = "Trust";
            public const string strCompany = "Company";
            public const string strLimitedCompany = "Limited Company";
        #endregion Constants
    }
}
