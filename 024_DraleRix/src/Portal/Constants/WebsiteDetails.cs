/*
 * Holds the portal website host for production and a local development host.
 */
namespace DraleRix.Portal.Constants
{
    public class WebsiteDetails
    {
        #region Constants
            public const string strHost = "http://portal.payrollweb.example/";
            public const string strHostDevelopment = "http://localhost:54641/";
        #endregion Constants
    }
}
