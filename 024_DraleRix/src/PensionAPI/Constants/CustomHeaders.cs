/*
 * Holds the names of two custom HTTP headers, one for the provider software and one for its
 * version.
 */
namespace DraleRix.PensionAPI.Constants
{
    public class CustomHeaders
    {
        #region Constants
            public const string strProvider_Software = "X-PROVIDER-SOFTWARE";
            public const string strProvider_Software_Version = "X-PROVIDER-SOFTWARE-VERSION";
        #endregion Constants
    }
}
