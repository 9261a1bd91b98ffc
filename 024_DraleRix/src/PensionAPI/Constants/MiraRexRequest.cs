/*
 * A staging-date request URL template with two brace tokens for tax office parts, and a key
 * constant.
 */
namespace DraleRix.PensionAPI.Constants
{
    public class MiraRexRequest
    {
        public const string strGET_STAGING_DATE = "https://api.themirarex.gov.uk/stagingdate/payereference/{TaxOfficeDistrict}/{TaxOfficeRef}";
        public const string strAPI_SUBSCRIPTION_KEY = "YOUR_SUBSCRIPTION_KEY";
    }
}
