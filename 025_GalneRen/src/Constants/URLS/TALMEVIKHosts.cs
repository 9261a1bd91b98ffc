/*
 * Holds host base addresses as constants, including a local loopback address for the WordPress
 * API.
 */
namespace GalneRen.Constants.URLS
{
    public class TALMEVIKHosts
    {
        public const string strTALMEVIK = "http://www.vendor.example";
        public const string strKnowledgeBase = "https://www.vendor.example";

        public const string strWordpressAPI = "http://localhost:56418/wordpress";
    }
}
