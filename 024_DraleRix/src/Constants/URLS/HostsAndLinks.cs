/*
 * Holds fixed address strings: external host roots, a local service base, knowledge-base article
 * addresses built from a host and a directory name, and one external page. Const values are copied
 * into calling assemblies at compile time, so those assemblies must be rebuilt to see a change.
 */
namespace DraleRix.Constants.URLS
{
    public class TALMEVIKHosts
    {
        #region THIRD PARTY HOSTS

        public const string strTALMEVIK = "http://www.payroll-vendor.example";
        public const string strKnowledgeBase = "http://www.payroll-vendor.example";

        #endregion

        #region INTERNALLY HOSTED URLS
        /// <summary>
        /// Uses the loopback host, so it resolves only where that service runs on the same machine.
        /// </summary>
        public const string strWordpressAPI = "http://localhost:56418/wordpress";
        
        #endregion
    }

    #region KNOWLEDGE BASE

    public class KnowledgeBase
    {
        #region KB DIRECTORY NAME

        public const string strDirectory = "knowledgebase";

        #endregion

        #region KB LIST ITEMS

        /// <summary>
        /// Each article address is the knowledge-base host, a slash, strDirectory and a slug ending
        /// in a slash; editing either part changes all four.
        /// </summary>
        public const string strRTI1046 = TALMEVIKHosts.strKnowledgeBase + "/" + strDirectory + "/1046-error/";
        public const string strNestAPI = TALMEVIKHosts.strKnowledgeBase + "/" + strDirectory + "/nest-scheme-setup/";
        public const string strBureauConfiguration = TALMEVIKHosts.strKnowledgeBase + "/" + strDirectory + "/assign-company-to-a-bureau/";
        public const string strInvoicingConfigureCompany = TALMEVIKHosts.strKnowledgeBase + "/" + strDirectory + "/configure-company-invoicing/";
        #endregion
    }

    #endregion

    #region THEMIRAREX

    public class TPR
    {
        public const string strFindOutStagingDate = "http://www.themirarex.gov.uk/employers/staging-date.aspx";
    }

    #endregion
}
