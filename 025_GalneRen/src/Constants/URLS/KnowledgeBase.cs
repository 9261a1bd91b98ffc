/*
 * Holds the knowledge base help links as compile-time constants, one per help topic. Because they
 * are const, their values are copied into any code that uses them, so that code must be rebuilt
 * after a value changes.
 */
namespace GalneRen.Constants.URLS
{
    public class KnowledgeBase
    {
        /// <summary>
        /// Only the bare directory segment, unlike the full absolute links below it that contain
        /// it.
        /// </summary>
        public const string strDirectory = "knowledgebase";
        public const string strRTI1046 = "https://www.vendor.example/knowledgebase/1046-error/";
        public const string strNestAPI = "https://www.vendor.example/knowledgebase/nest-scheme-setup/";
        public const string strBureauConfiguration = "https://www.vendor.example/knowledgebase/assign-company-to-a-bureau/";
        public const string strInvoicingConfigureCompany = "https://www.vendor.example/knowledgebase/configure-company-invoicing/";
        public const string strGalraliaUserGuide = "https://www.vendor.example/knowledgebase/galralia-update-guide/";
        public const string strTalmevikUserGuide = "https://www.vendor.example/knowledgebase/talmevik-update-guide/";
        public const string strEmailMessageMaintenance = "https://www.vendor.example/knowledgebase/email-message-maintenance/";
    }
}
