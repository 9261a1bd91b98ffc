/*
 * Recipient labels whose Company & Employee, Company and Employee texts equal those in Recipient.
 */
namespace GalneRen.Payroll.Constants
{
    public class GlobalAutomatedReportsRecipient
    {
        public const string strNone = "";
        public const string strAll = "Company & Employee";
        public const string strCompany = "Company";
        public const string strEmployee = "Employee";

    }
}
