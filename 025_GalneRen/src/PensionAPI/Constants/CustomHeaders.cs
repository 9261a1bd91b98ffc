/*
 * Names of two custom HTTP request headers for provider software name and version.
 */
namespace GalneRen.PensionAPI.Constants
{
     public class CustomHeaders
     {
          public const string strProvider_Software = "X-PROVIDER-SOFTWARE";
          public const string strProvider_Software_Version = "X-PROVIDER-SOFTWARE-VERSION";
     }
}
