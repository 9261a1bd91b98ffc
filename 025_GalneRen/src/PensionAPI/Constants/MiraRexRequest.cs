/*
 * Staging-date lookup URL template and subscription key; the two braced tokens are literal text
 * and must be replaced before the URL is called.
 */
namespace GalneRen.PensionAPI.Constants
{
     public class MiraRexRequest
     {
          public const string strGET_STAGING_DATE = "https://api.themirarex.gov.uk/stagingdate/payereference/{TaxOfficeDistrict}/{TaxOfficeRef}";
          public const string strAPI_SUBSCRIPTION_KEY = "<TPR_API_SUBSCRIPTION_KEY>"; // Provided by The MiraRex
     }
}
