/*
 * Names the two accounting export formats, both CSV based, as constant strings.
 */
namespace GalneRen.Invoicing.Constants
{
    public class AccountingIntegration
    {
        public const string strMicrosoftDynamicsCRMCSV = "Microsoft Dynamics CRM (CSV)";
        public const string strEncoreCSV = "Encore Accounts (CSV)";
    }
}
