/*
 * Business structure labels. Company and Limited Company are separate values, and a match on one
 * does not cover the other.
 */
namespace GalneRen.Payroll.Constants
{
    public  class BusinessType
    {
        public const string strSoleTrader = "Sole Trader";

        public const string strPartnership = "Partnership";

        public const string strTrust = "Trust";

        public const string strCompany = "Company";
        public const string strLimitedCompany = "Limited Company";
    }
}
