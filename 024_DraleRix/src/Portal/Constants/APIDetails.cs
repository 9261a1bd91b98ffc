/*
 * Holds portal API hosts for authentication and for four environments, with a version string for
 * each environment.
 */
namespace DraleRix.Portal.Constants
{
    public class APIDetails
    {
        #region Constants
            public const string strHostAuthentication = "https://customer.payrollweb.example";
            public const string strHostDevelopmentAuthentication = "http://localhost:51106/";

            /// <summary>
            /// Only some hosts end in a slash, so code joining a host and a path must allow for
            /// both forms.
            /// </summary>
            public const string strHostProduction = "http://p1.payrollapi.example";
            public const string strHostStaging = "http://s1.payrollapi.example/";
            public const string strHostTesting = "http://t1.payrollapi.example/";
            public const string strHostDevelopment = "http://localhost:55038/";

            /// <summary>
            /// All four version strings have the same text.
            /// </summary>
            public const string strVersionProduction = "v0.2";
            public const string strVersionStaging = "v0.2";
            public const string strVersionTesting = "v0.2";
            public const string strVersionDevelopment = "v0.2";

            /// <summary>
            /// Bound to the development version at compile time; to switch environment, point it at
            /// another constant and rebuild.
            /// </summary>
            public const string strCurrentVersion = strVersionDevelopment;
        #endregion Constants
    }
}
